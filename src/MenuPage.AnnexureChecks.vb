' Runs the two Annexure checks on a Form CST workbook already chosen in OpenFileDialog1. Each
' Annexure handler first checks the file name and makes FormCSTErrors, XML and ZIP folders beside
' the workbook. It then has ReturnFormCST.Validate.ChkValidExcelFile vet the sheet and reads that
' sheet into the shared table dt through SqlDataFunctions.LoadData. Four parallel lists describe
' each column by type code, a per-column number, a caption and a field name, and CheckValues
' receives them with the table and the workbook's folder. Its True or False result puts lblerr, a
' link label and a picture box into a success or error state; for Annexure B the error link then
' reopens the sheet in GridData. The handlers share dt, SQL, fso1 and the dialog's file name, so a
' file must be picked before any link is clicked.
Imports System.Data
Imports System.IO
Imports System.Data.OleDb

Partial Public Class MenuPage
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Has an empty body and no Handles clause; the LinkLabel3 handler that does carry a Handles
    ''' clause is LinkLabel3_LinkClicked_1 further down.
    ''' </summary>
    Private Sub LinkLabel3_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)

    End Sub


    ''' <summary>
    ''' Checks the FormCST_AnexureA sheet of the workbook named in OpenFileDialog1 against 25 column
    ''' rules and reports the result on lblerr, LinkLabel2 and PB4. It reads
    ''' OpenFileDialog1.FileName as it stands, so the file choice must already have been made;
    ''' nothing in this method opens the dialog.
    ''' </summary>
    Private Sub lnkAnxA_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkAnxA.LinkClicked
        ' The four lists are built fresh on each click, so no column rules carry over between
        ' runs.
        Dim ColList As ArrayList
        Dim MaxLengthList As ArrayList
        Dim ColHeaderList As ArrayList
        Dim ColUploadHeaderList As ArrayList

        ' A new Scripting FileSystemObject is assigned to the shared fso1 on every click, and this
        ' method uses it only for the folder checks.
        fso1 = New Scripting.FileSystemObject
        ' UCase makes the name test case-insensitive, so FormCST.xlsx and formcst.XLS both pass
        ' while a name such as FormCST_old.xls fails. Only the file name is compared, so the
        ' folder can be anywhere. With And, both comparisons always run, and the error branch is
        ' taken only when the name matches neither extension.
        If (UCase(Path.GetFileName(OpenFileDialog1.FileName)) <> "FORMCST.XLS" And UCase(Path.GetFileName(OpenFileDialog1.FileName)) <> "FORMCST.XLSX") Then
            ' After the message, control falls past the Else branch to End Sub, so no folder is
            ' created and nothing is loaded.
            MsgBox("Sorry, Incorrect file selected", MsgBoxStyle.Critical, "File not correct")
        Else

            ' The three folders sit beside the chosen workbook; for example, a workbook at
            ' C:\Returns\FormCST.xls gets C:\Returns\FormCSTErrors, C:\Returns\XML and
            ' C:\Returns\ZIP. FolderExists is checked first because FileSystemObject.CreateFolder
            ' raises an error when the folder already exists.
            If Not fso1.FolderExists(Path.GetDirectoryName(OpenFileDialog1.FileName) & "\FormCSTErrors") Then
                fso1.CreateFolder(Path.GetDirectoryName(OpenFileDialog1.FileName) & "\FormCSTErrors")
            End If
            If Not fso1.FolderExists(Path.GetDirectoryName(OpenFileDialog1.FileName) & "\XML") Then
                fso1.CreateFolder(Path.GetDirectoryName(OpenFileDialog1.FileName) & "\XML")
            End If
            If Not fso1.FolderExists(Path.GetDirectoryName(OpenFileDialog1.FileName) & "\ZIP") Then
                fso1.CreateFolder(Path.GetDirectoryName(OpenFileDialog1.FileName) & "\ZIP")
            End If
            ' The 25 passed here equals the number of entries each of the four lists below
            ' receives for Annexure A. On failure the method returns before dt is cleared, so the
            ' table from any earlier run stays loaded.
            If Not ReturnFormCST.Validate.ChkValidExcelFile(OpenFileDialog1.FileName, "FormCST_AnexureA", 25) Then
                lblerr.ForeColor = Drawing.Color.Red
                lblerr.Text = "Invalid Excel File.Please download Latest Excel Files from www.taxportal.example"
                lblerr.Visible = True
                Exit Sub
            Else
                ' The old table is cleared and disposed before LoadData returns a new one. dt
                ' keeps that new table after this handler ends, so other handlers see the sheet
                ' that was read most recently.
                dt.Clear()
                dt.Dispose()
                ' The brackets and trailing $ follow the Excel OLE DB convention for naming a
                ' whole worksheet, so every row of FormCST_AnexureA is selected.
                SQL = "SELECT * FROM [FormCST_AnexureA$]"
                dt = SqlDataFunctions.LoadData(OpenFileDialog1.FileName, SQL, "FormCST_AnexureA")
                ColList = New ArrayList
                MaxLengthList = New ArrayList
                ColHeaderList = New ArrayList
                ColUploadHeaderList = New ArrayList
                ' The four lists are parallel by position: entry i of each one describes column i
                ' of the sheet. These entries are the type codes; MaxLengthList holds a number
                ' per column, ColHeaderList the caption, and ColUploadHeaderList the field name.
                ColList.Add("TIN")
                ColList.Add("AYear")
                ColList.Add("TPeriod")
                ColList.Add("Month")
                ColList.Add("Quarter")
                ' From index 5 on, only index 16 and index 18 carry Number, and every other
                ' position through 24 is Char.
                ColList.Add("Char")
                ColList.Add("Char")
                ColList.Add("Char")
                ColList.Add("Char")
                ColList.Add("Char")
                ColList.Add("Char")
                ColList.Add("Char")
                ColList.Add("Char")
                ColList.Add("Char")
                ColList.Add("Char")
                ColList.Add("Char")
                ColList.Add("Number")
                ColList.Add("Char")
                ColList.Add("Number")
                ColList.Add("Char")
                ColList.Add("Char")
                ColList.Add("Char")
                ColList.Add("Char")
                ColList.Add("Char")
                ColList.Add("Char")

                ' These per-column values are matched to columns by index, so their order must
                ' follow ColList. For example, index 0 pairs "TIN" with "11" and index 16 pairs
                ' "Number" with "15".
                MaxLengthList.Add("11")
                MaxLengthList.Add("9")
                MaxLengthList.Add("1")
                MaxLengthList.Add("2")
                MaxLengthList.Add("1")
                MaxLengthList.Add("50")
                MaxLengthList.Add("11")
                MaxLengthList.Add("100")
                MaxLengthList.Add("20")
                MaxLengthList.Add("100")
                MaxLengthList.Add("20")
                MaxLengthList.Add("100")
                MaxLengthList.Add("20")
                MaxLengthList.Add("20")
                MaxLengthList.Add("10")
                ' Index 15, Commodity Name, gets 1000, the largest value in this list; the three
                ' 100 entries belong to Address and the two place columns at indexes 7, 9 and 11.
                MaxLengthList.Add("1000")
                MaxLengthList.Add("15")
                MaxLengthList.Add("20")
                MaxLengthList.Add("15")
                MaxLengthList.Add("20")
                MaxLengthList.Add("10")
                MaxLengthList.Add("20")
                MaxLengthList.Add("20")
                MaxLengthList.Add("10")
                MaxLengthList.Add("20")


                ' Captions run in the same order as ColList, so index 0, Dealer TIN, pairs with
                ' type TIN and 11, and the last entry, the tax-liability status, pairs with Char
                ' and 20.
                ColHeaderList.Add("Dealer TIN")
                ColHeaderList.Add("Assessment Year")
                ColHeaderList.Add("Tax Period")
                ColHeaderList.Add("Month")
                ColHeaderList.Add("Quarter")
                ColHeaderList.Add("Name Of Purchasing Dealer")
                ColHeaderList.Add("Tin")
                ColHeaderList.Add("Address")
                ColHeaderList.Add("State")
                ColHeaderList.Add("Place from which movement of goods commenced")
                ColHeaderList.Add("State from which movement of goods commenced")
                ColHeaderList.Add("Place to which the goods have been consigned")
                ColHeaderList.Add("State to which the goods have been consigned")
                ColHeaderList.Add("Invoice No.")
                ColHeaderList.Add("Invoice Date")
                ColHeaderList.Add("Commodity Name")
                ColHeaderList.Add("Quantity")
                ColHeaderList.Add("Unit")
                ColHeaderList.Add("Value of goods")
                ColHeaderList.Add("Serial No.form-c received from purchasing dealer")
                ColHeaderList.Add("Date of form-c received from purchasing dealer")
                ColHeaderList.Add("Name of state of issue of Form-C")
                ColHeaderList.Add("Transportation Document No.")
                ColHeaderList.Add("Transportation Document Date")
                ColHeaderList.Add("Status of tax liability(write code*)")


                ' Field names follow the same order; for example, index 6 is PTin, whose caption
                ' is Tin and whose value is 11, the same number as the dealer TIN at index 0.
                ColUploadHeaderList.Add("DealerTin")
                ColUploadHeaderList.Add("AssYear")
                ColUploadHeaderList.Add("TaxPeriod")
                ColUploadHeaderList.Add("Month")
                ColUploadHeaderList.Add("Quarter")
                ColUploadHeaderList.Add("PName")
                ColUploadHeaderList.Add("PTin")
                ColUploadHeaderList.Add("PAddress")
                ColUploadHeaderList.Add("PState")
                ColUploadHeaderList.Add("PlaceGoodCmd")
                ColUploadHeaderList.Add("StateGoodsCmd")
                ColUploadHeaderList.Add("PlaceGoodConsig")
                ColUploadHeaderList.Add("StateGoodConsig")
                ColUploadHeaderList.Add("InvoiceNo")
                ColUploadHeaderList.Add("InvoiceDate")
                ColUploadHeaderList.Add("CommodityName")
                ColUploadHeaderList.Add("Quantity")
                ColUploadHeaderList.Add("Unit")
                ColUploadHeaderList.Add("ValueGoods")
                ColUploadHeaderList.Add("FormCNo")
                ColUploadHeaderList.Add("FormCDate")
                ColUploadHeaderList.Add("FormCState")
                ColUploadHeaderList.Add("TransportDocNo")
                ColUploadHeaderList.Add("TransportDocDate")
                ColUploadHeaderList.Add("StatusTax")

                ' LinkLabel2 is shown before the row count is checked so that the No Data Found
                ' text is visible. On an empty sheet the method stops here, leaves lblerr as it
                ' was and never calls CheckValues.
                LinkLabel2.Visible = True
                If dt.Rows.Count = 0 Then
                    LinkLabel2.Text = "No Data Found.."
                    Exit Sub
                End If
                ' CheckValues gets the table, the four parallel lists, the name CSTReturn_AnnxA
                ' and the workbook's folder, and only its Boolean result is used here. The folders
                ' named in both messages below are the FormCSTErrors and XML folders created
                ' earlier in this method.
                If Not ReturnFormCST.Validate.CheckValues(dt, ColList, MaxLengthList, ColHeaderList, ColUploadHeaderList, "CSTReturn_AnnxA", Path.GetDirectoryName(OpenFileDialog1.FileName).ToString) Then
                    lblerr.Text = "Error Found.Please refer to error file at " & Path.GetDirectoryName(OpenFileDialog1.FileName).ToString & "\FormCSTErrors"
                    lblerr.ForeColor = Color.Red
                    lblerr.Visible = True
                    ' Enabling LinkLabel2 with the text Remove Errors turns it into the follow-up
                    ' action for the error case.
                    LinkLabel2.Enabled = True
                    LinkLabel2.Text = "Remove Errors"
                    PB4.Visible = True
                    ' PB4 shows its own ErrorImage as the failure marker; the success branch only
                    ' makes PB4 visible and leaves its current image in place.
                    PB4.Image = PB4.ErrorImage
                Else
                    lblerr.Text = "XML Files created at " & Path.GetDirectoryName(OpenFileDialog1.FileName).ToString & "\XML"
                    lblerr.ForeColor = Color.Green
                    lblerr.Visible = True
                    ' In the success case the link is disabled, so it cannot be clicked while it
                    ' shows Success in green.
                    LinkLabel2.Enabled = False
                    LinkLabel2.Text = "Success"
                    LinkLabel2.ForeColor = Color.Green
                    PB4.Visible = True
                End If

            End If
        End If
    End Sub

    ''' <summary>
    ''' Follows the same steps as lnkAnxA_LinkClicked for the FormCST_AnexureB sheet with 26 column
    ''' rules, and reports on LinkLabel3 and PB5 instead. Its wrong-file branch ends with an
    ''' explicit Exit Sub, which, like the Annexure A handler, leaves before any folder is made.
    ''' </summary>
    Private Sub lnkAnxB_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkAnxB.LinkClicked
        Dim ColList As ArrayList
        Dim MaxLengthList As ArrayList
        Dim ColHeaderList As ArrayList
        Dim ColUploadHeaderList As ArrayList
        fso1 = New Scripting.FileSystemObject
        If (UCase(Path.GetFileName(OpenFileDialog1.FileName)) <> "FORMCST.XLS" And UCase(Path.GetFileName(OpenFileDialog1.FileName)) <> "FORMCST.XLSX") Then
            MsgBox("Sorry, Incorrect file selected", MsgBoxStyle.Critical, "File not correct")
            Exit Sub
        Else

            If Not fso1.FolderExists(Path.GetDirectoryName(OpenFileDialog1.FileName) & "\FormCSTErrors") Then
                fso1.CreateFolder(Path.GetDirectoryName(OpenFileDialog1.FileName) & "\FormCSTErrors")
            End If
            If Not fso1.FolderExists(Path.GetDirectoryName(OpenFileDialog1.FileName) & "\XML") Then
                fso1.CreateFolder(Path.GetDirectoryName(OpenFileDialog1.FileName) & "\XML")
            End If
            If Not fso1.FolderExists(Path.GetDirectoryName(OpenFileDialog1.FileName) & "\ZIP") Then
                fso1.CreateFolder(Path.GetDirectoryName(OpenFileDialog1.FileName) & "\ZIP")
            End If
            ' 26 here matches the 26 entries each list below receives, one more than Annexure A
            ' because of the added E-1/E-2 column.
            If Not ReturnFormCST.Validate.ChkValidExcelFile(OpenFileDialog1.FileName, "FormCST_AnexureB", 26) Then
                lblerr.ForeColor = Drawing.Color.Red
                lblerr.Text = "Invalid Excel File.Please download Latest Excel Files from www.taxportal.example"
                lblerr.Visible = True
                Exit Sub
            Else
                dt.Clear()
                dt.Dispose()
                ' Reads the whole FormCST_AnexureB worksheet. The table name given to LoadData is
                ' FormCST_AnexureB here but Data in LinkLabel3_LinkClicked_1.
                SQL = "SELECT * FROM [FormCST_AnexureB$]"
                dt = SqlDataFunctions.LoadData(OpenFileDialog1.FileName, SQL, "FormCST_AnexureB")
                ColList = New ArrayList
                MaxLengthList = New ArrayList
                ColHeaderList = New ArrayList
                ColUploadHeaderList = New ArrayList
                ' These are parallel to MaxLengthList, ColHeaderList and ColUploadHeaderList by
                ' position. The extra "Char" entry at index 24 lines up with SNo_formE1E2, so
                ' inserting a column anywhere else shifts every later pairing.
                ColList.Add("TIN")
                ColList.Add("AYear")
                ColList.Add("TPeriod")
                ColList.Add("Month")
                ColList.Add("Quarter")
                ColList.Add("Char")
                ColList.Add("Char")
                ColList.Add("Char")
                ColList.Add("Char")
                ColList.Add("Char")
                ColList.Add("Char")
                ColList.Add("Char")
                ColList.Add("Char")
                ColList.Add("Char")
                ColList.Add("Char")
                ColList.Add("Char")
                ColList.Add("Number")
                ColList.Add("Char")
                ColList.Add("Number")
                ColList.Add("Char")
                ColList.Add("Char")
                ColList.Add("Char")
                ColList.Add("Char")
                ColList.Add("Char")
                ColList.Add("Char")
                ColList.Add("Char")

                ' The first 25 values repeat the Annexure A list exactly. Index 24 (20) now
                ' belongs to SNo_formE1E2, and StatusTax moves to index 25 with the same 20 it had
                ' at index 24 in Annexure A.
                MaxLengthList.Add("11")
                MaxLengthList.Add("9")
                MaxLengthList.Add("1")
                MaxLengthList.Add("2")
                MaxLengthList.Add("1")
                MaxLengthList.Add("50")
                MaxLengthList.Add("11")
                MaxLengthList.Add("100")
                MaxLengthList.Add("20")
                MaxLengthList.Add("100")
                MaxLengthList.Add("20")
                MaxLengthList.Add("100")
                MaxLengthList.Add("20")
                MaxLengthList.Add("20")
                MaxLengthList.Add("10")
                MaxLengthList.Add("1000")
                MaxLengthList.Add("15")
                MaxLengthList.Add("20")
                MaxLengthList.Add("15")
                MaxLengthList.Add("20")
                MaxLengthList.Add("10")
                MaxLengthList.Add("20")
                MaxLengthList.Add("20")
                MaxLengthList.Add("10")
                MaxLengthList.Add("20")
                MaxLengthList.Add("20")

                ColHeaderList.Add("Dealer TIN")
                ColHeaderList.Add("Assessment Year")
                ColHeaderList.Add("Tax Period")
                ColHeaderList.Add("Month")
                ColHeaderList.Add("Quarter")
                ColHeaderList.Add("Name Of Purchasing Dealer")
                ColHeaderList.Add("Tin")
                ColHeaderList.Add("Address")
                ColHeaderList.Add("State")
                ColHeaderList.Add("Place from which movement of goods commenced")
                ColHeaderList.Add("State from which movement of goods commenced")
                ColHeaderList.Add("Place to which the goods have been consigned")
                ColHeaderList.Add("State to which the goods have been consigned")
                ColHeaderList.Add("Invoice No.")
                ColHeaderList.Add("Invoice Date")
                ColHeaderList.Add("Commodity Name")
                ColHeaderList.Add("Quantity")
                ColHeaderList.Add("Unit")
                ColHeaderList.Add("Value of goods")
                ColHeaderList.Add("Serial No.form-c received from purchasing dealer")
                ColHeaderList.Add("Date of form-c received from purchasing dealer")
                ColHeaderList.Add("Name of state of issue of Form-C")
                ColHeaderList.Add("Transportation Document No.")
                ColHeaderList.Add("Transportation Document Date")
                ColHeaderList.Add("Sl.No. of form E-1/E-2 recieved")
                ColHeaderList.Add("Status of tax liability")
                ' The field-name list starts straight after the captions with no blank line, but
                ' it is a separate list, and its 26 names pair by index with the other three.
                ColUploadHeaderList.Add("DealerTin")
                ColUploadHeaderList.Add("AssYear")
                ColUploadHeaderList.Add("TaxPeriod")
                ColUploadHeaderList.Add("Month")
                ColUploadHeaderList.Add("Quarter")
                ColUploadHeaderList.Add("PName")
                ColUploadHeaderList.Add("PTin")
                ColUploadHeaderList.Add("PAddress")
                ColUploadHeaderList.Add("PState")
                ColUploadHeaderList.Add("PlaceGoodCmd")
                ColUploadHeaderList.Add("StateGoodsCmd")
                ColUploadHeaderList.Add("PlaceGoodConsig")
                ColUploadHeaderList.Add("StateGoodConsig")
                ColUploadHeaderList.Add("InvoiceNo")
                ColUploadHeaderList.Add("InvoiceDate")
                ColUploadHeaderList.Add("CommodityName")
                ColUploadHeaderList.Add("Quantity")
                ColUploadHeaderList.Add("Unit")
                ColUploadHeaderList.Add("ValueGoods")
                ColUploadHeaderList.Add("FormCNo")
                ColUploadHeaderList.Add("FormCDate")
                ColUploadHeaderList.Add("FormCState")
                ColUploadHeaderList.Add("TransportDocNo")
                ColUploadHeaderList.Add("TransportDocDate")
                ColUploadHeaderList.Add("SNo_formE1E2")
                ColUploadHeaderList.Add("StatusTax")
                ' As in Annexure A, LinkLabel3 is revealed first, so an empty sheet shows No Data
                ' on it and the method stops without calling CheckValues or touching lblerr.
                LinkLabel3.Visible = True
                If dt.Rows.Count = 0 Then
                    LinkLabel3.Text = "No Data"
                    Exit Sub
                End If

                ' Passes CSTReturn_AnnxB as the name, the same name that GridData.LoadDatagrid
                ' receives when LinkLabel3 is clicked afterwards.
                If Not ReturnFormCST.Validate.CheckValues(dt, ColList, MaxLengthList, ColHeaderList, ColUploadHeaderList, "CSTReturn_AnnxB", Path.GetDirectoryName(OpenFileDialog1.FileName).ToString) Then

                    lblerr.Text = "Error Found.Please refer to error file at " & Path.GetDirectoryName(OpenFileDialog1.FileName).ToString & "\FormCSTErrors"
                    lblerr.ForeColor = Color.Red
                    lblerr.Visible = True
                    ' Enabling LinkLabel3 lets a click run LinkLabel3_LinkClicked_1, which reloads
                    ' the sheet and opens it in GridData.
                    LinkLabel3.Enabled = True
                    LinkLabel3.Text = "Remove Errors"
                    PB5.Visible = True
                    PB5.Image = PB5.ErrorImage
                Else
                    lblerr.Text = "XML Files created at " & Path.GetDirectoryName(OpenFileDialog1.FileName).ToString & "\XML"
                    lblerr.ForeColor = Color.Green
                    lblerr.Visible = True
                    ' Disabled on success, so LinkLabel3_LinkClicked_1 cannot be reached through
                    ' this link while it reads Success.
                    LinkLabel3.Enabled = False
                    LinkLabel3.Text = "Success"
                    LinkLabel3.ForeColor = Color.Green
                    PB5.Visible = True
                End If

            End If
        End If

    End Sub
    ''' <summary>
    ''' Handles the Remove Errors step for Annexure B: it reloads the sheet into dt, hides
    ''' LinkLabel3, then shows GridData and loads it with the table plus
    ''' ReturnFormCST.Validate.RowErrAnnxB and ColErrAnnxB. It depends on OpenFileDialog1.FileName
    ''' still naming the workbook that lnkAnxB_LinkClicked checked.
    ''' </summary>
    Private Sub LinkLabel3_LinkClicked_1(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel3.LinkClicked

        ' The sheet is read again rather than reused from the check, so the grid receives the rows
        ' as they are in the file at the time of the click.
        dt.Clear()
        dt.Dispose()
        SQL = "SELECT * FROM [FormCST_AnexureB$]"
        dt = SqlDataFunctions.LoadData(OpenFileDialog1.FileName, SQL, "Data")

        ' The link stays hidden until lnkAnxB_LinkClicked runs again and makes it visible.
        LinkLabel3.Visible = False
        ' GridData is shown before LoadDatagrid is called, so the form is already on screen when
        ' it receives the table, the name CSTReturn_AnnxB and the RowErrAnnxB and ColErrAnnxB
        ' values.
        GridData.Show()

        GridData.LoadDatagrid(dt, "CSTReturn_AnnxB", ReturnFormCST.Validate.RowErrAnnxB, ReturnFormCST.Validate.ColErrAnnxB)
    End Sub

    ''' <summary>
    ''' Bound to TabPage2.Click with an empty body, so clicking that tab page runs nothing here.
    ''' </summary>
    Private Sub TabPage2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TabPage2.Click

    End Sub
End Class
