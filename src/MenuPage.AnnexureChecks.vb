Imports System.Data
Imports System.IO
Imports System.Data.OleDb

Partial Public Class MenuPage
    Inherits System.Windows.Forms.Form

    Private Sub LinkLabel3_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)

    End Sub


    Private Sub lnkAnxA_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkAnxA.LinkClicked
        Dim sngArr4 As ArrayList
        Dim sngArr1 As ArrayList
        Dim sngArr2 As ArrayList
        Dim sngArr3 As ArrayList

        Dim ChoresColor As Color
        fso1 = New Scripting.FileSystemObject
        ' The match is on file name only, ignoring case through UCase, so a workbook under any
        ' other name is rejected before any folder is created.
        If (UCase(Path.GetFileName(OpenFileDialog1.FileName)) <> "FORMCST.XLS" And UCase(Path.GetFileName(OpenFileDialog1.FileName)) <> "FORMCST.XLSX") Then
            MsgBox("Sorry, Incorrect file selected", MsgBoxStyle.Critical, "File not correct")
        Else

            ' The output folders are created beside the selected workbook before the template
            ' check. They exist even when the check below then fails.
            If Not fso1.FolderExists(Path.GetDirectoryName(OpenFileDialog1.FileName) & "\FormCSTErrors") Then
                fso1.CreateFolder(Path.GetDirectoryName(OpenFileDialog1.FileName) & "\FormCSTErrors")
            End If
            If Not fso1.FolderExists(Path.GetDirectoryName(OpenFileDialog1.FileName) & "\XML") Then
                fso1.CreateFolder(Path.GetDirectoryName(OpenFileDialog1.FileName) & "\XML")
            End If
            If Not fso1.FolderExists(Path.GetDirectoryName(OpenFileDialog1.FileName) & "\ZIP") Then
                fso1.CreateFolder(Path.GetDirectoryName(OpenFileDialog1.FileName) & "\ZIP")
            End If
            ' The 25 must equal the number of entries in each of the four lists built below, one
            ' per annexure A column. Adding or removing a column means changing this count and all
            ' four lists together.
            If Not ReturnFormCST.Validate.ChkValidExcelFile(OpenFileDialog1.FileName, "FormCST_AnexureA", 25) Then
                lblerr.ForeColor = Drawing.Color.Red
                lblerr.Text = "Invalid Excel File.Please download Latest Excel Files from www.taxportal.example"
                lblerr.Visible = True
                Exit Sub
            Else
                ' The table held by the form is replaced, so rows from an earlier load are not
                ' mixed into this validation.
                dt.Clear()
                dt.Dispose()
                ' Brackets are needed around a worksheet name ending in "$", which is how the OLE
                ' DB Excel provider addresses a whole sheet.
                SQL = "SELECT * FROM [FormCST_AnexureA$]"
                dt = SqlDataFunctions.LoadData(OpenFileDialog1.FileName, SQL, "FormCST_AnexureA")
                sngArr4 = New ArrayList
                sngArr1 = New ArrayList
                sngArr2 = New ArrayList
                sngArr3 = New ArrayList
                ' The four lists are parallel by position: entry i of each one describes column i
                ' of the sheet. These entries are the type codes; sngArr1 holds a number per
                ' column, sngArr2 the caption, and sngArr3 the field name.
                sngArr4.Add("TIN")
                sngArr4.Add("AYear")
                sngArr4.Add("TPeriod")
                sngArr4.Add("Month")
                sngArr4.Add("Quarter")
                sngArr4.Add("Char")
                sngArr4.Add("Char")
                sngArr4.Add("Char")
                sngArr4.Add("Char")
                sngArr4.Add("Char")
                sngArr4.Add("Char")
                sngArr4.Add("Char")
                sngArr4.Add("Char")
                sngArr4.Add("Char")
                sngArr4.Add("Char")
                sngArr4.Add("Char")
                sngArr4.Add("Number")
                sngArr4.Add("Char")
                sngArr4.Add("Number")
                sngArr4.Add("Char")
                sngArr4.Add("Char")
                sngArr4.Add("Char")
                sngArr4.Add("Char")
                sngArr4.Add("Char")
                sngArr4.Add("Char")

                ' These per-column values are matched to columns by index, so their order must
                ' follow sngArr4. For example, index 0 pairs "TIN" with "11" and index 16 pairs
                ' "Number" with "15".
                sngArr1.Add("11")
                sngArr1.Add("9")
                sngArr1.Add("1")
                sngArr1.Add("2")
                sngArr1.Add("1")
                sngArr1.Add("50")
                sngArr1.Add("11")
                sngArr1.Add("100")
                sngArr1.Add("20")
                sngArr1.Add("100")
                sngArr1.Add("20")
                sngArr1.Add("100")
                sngArr1.Add("20")
                sngArr1.Add("20")
                sngArr1.Add("10")
                sngArr1.Add("1000")
                sngArr1.Add("15")
                sngArr1.Add("20")
                sngArr1.Add("15")
                sngArr1.Add("20")
                sngArr1.Add("10")
                sngArr1.Add("20")
                sngArr1.Add("20")
                sngArr1.Add("10")
                sngArr1.Add("20")


                sngArr2.Add("Dealer TIN")
                sngArr2.Add("Assessment Year")
                sngArr2.Add("Tax Period")
                sngArr2.Add("Month")
                sngArr2.Add("Quarter")
                sngArr2.Add("Name Of Purchasing Dealer")
                sngArr2.Add("Tin")
                sngArr2.Add("Address")
                sngArr2.Add("State")
                sngArr2.Add("Place from which movement of goods commenced")
                sngArr2.Add("State from which movement of goods commenced")
                sngArr2.Add("Place to which the goods have been consigned")
                sngArr2.Add("State to which the goods have been consigned")
                sngArr2.Add("Invoice No.")
                sngArr2.Add("Invoice Date")
                sngArr2.Add("Commodity Name")
                sngArr2.Add("Quantity")
                sngArr2.Add("Unit")
                sngArr2.Add("Value of goods")
                sngArr2.Add("Serial No.form-c received from purchasing dealer")
                sngArr2.Add("Date of form-c received from purchasing dealer")
                sngArr2.Add("Name of state of issue of Form-C")
                sngArr2.Add("Transportation Document No.")
                sngArr2.Add("Transportation Document Date")
                sngArr2.Add("Status of tax liability(write code*)")


                sngArr3.Add("DealerTin")
                sngArr3.Add("AssYear")
                sngArr3.Add("TaxPeriod")
                sngArr3.Add("Month")
                sngArr3.Add("Quarter")
                sngArr3.Add("PName")
                sngArr3.Add("PTin")
                sngArr3.Add("PAddress")
                sngArr3.Add("PState")
                sngArr3.Add("PlaceGoodCmd")
                sngArr3.Add("StateGoodsCmd")
                sngArr3.Add("PlaceGoodConsig")
                sngArr3.Add("StateGoodConsig")
                sngArr3.Add("InvoiceNo")
                sngArr3.Add("InvoiceDate")
                sngArr3.Add("CommodityName")
                sngArr3.Add("Quantity")
                sngArr3.Add("Unit")
                sngArr3.Add("ValueGoods")
                sngArr3.Add("FormCNo")
                sngArr3.Add("FormCDate")
                sngArr3.Add("FormCState")
                sngArr3.Add("TransportDocNo")
                sngArr3.Add("TransportDocDate")
                sngArr3.Add("StatusTax")

                LinkLabel2.Visible = True
                ' An empty sheet stops here before CheckValues, so no error file or XML is
                ' produced and lblerr keeps its previous text.
                If dt.Rows.Count = 0 Then
                    LinkLabel2.Text = "No Data Found.."
                    Exit Sub
                End If
                ' CheckValues returns False when any row fails. The messages point to
                ' FormCSTErrors in that case and to XML otherwise, both under the workbook's
                ' folder.
                If Not ReturnFormCST.Validate.CheckValues(dt, sngArr4, sngArr1, sngArr2, sngArr3, "CSTReturn_AnnxA", Path.GetDirectoryName(OpenFileDialog1.FileName).ToString) Then
                    lblerr.Text = "Error Found.Please refer to error file at " & Path.GetDirectoryName(OpenFileDialog1.FileName).ToString & "\FormCSTErrors"
                    ChoresColor = Color.Red
                    lblerr.ForeColor = ChoresColor
                    lblerr.Visible = True
                    ' Re-enabling the link lets the user open the error grid. On success it is
                    ' disabled, so that grid cannot be opened.
                    LinkLabel2.Enabled = True
                    LinkLabel2.Text = "Remove Errors"
                    PB4.Visible = True
                    ' The indicator shows its ErrorImage only on failure. The success branch just
                    ' makes it visible with the image it already has.
                    PB4.Image = PB4.ErrorImage
                Else
                    lblerr.Text = "XML Files created at " & Path.GetDirectoryName(OpenFileDialog1.FileName).ToString & "\XML"
                    ChoresColor = Color.Green
                    lblerr.ForeColor = ChoresColor
                    lblerr.Visible = True
                    LinkLabel2.Enabled = False
                    LinkLabel2.Text = "Success"
                    LinkLabel2.ForeColor = Color.Green
                    PB4.Visible = True
                End If

            End If
        End If
    End Sub

    Private Sub lnkAnxB_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkAnxB.LinkClicked
        Dim sngArr4 As ArrayList
        Dim sngArr1 As ArrayList
        Dim sngArr2 As ArrayList
        Dim sngArr3 As ArrayList
        Dim ChoresColor As Color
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
            ' Annexure B expects 26 columns, one more than A, because of the "Sl.No. of form
            ' E-1/E-2" column. Keep this count equal to the length of each list below.
            If Not ReturnFormCST.Validate.ChkValidExcelFile(OpenFileDialog1.FileName, "FormCST_AnexureB", 26) Then
                lblerr.ForeColor = Drawing.Color.Red
                lblerr.Text = "Invalid Excel File.Please download Latest Excel Files from www.taxportal.example"
                lblerr.Visible = True
                Exit Sub
            Else
                dt.Clear()
                dt.Dispose()
                SQL = "SELECT * FROM [FormCST_AnexureB$]"
                dt = SqlDataFunctions.LoadData(OpenFileDialog1.FileName, SQL, "FormCST_AnexureB")
                sngArr4 = New ArrayList
                sngArr1 = New ArrayList
                sngArr2 = New ArrayList
                sngArr3 = New ArrayList
                ' These are parallel to sngArr1, sngArr2 and sngArr3 by position. The extra "Char"
                ' entry at index 24 lines up with SNo_formE1E2, so inserting a column anywhere
                ' else shifts every later pairing.
                sngArr4.Add("TIN")
                sngArr4.Add("AYear")
                sngArr4.Add("TPeriod")
                sngArr4.Add("Month")
                sngArr4.Add("Quarter")
                sngArr4.Add("Char")
                sngArr4.Add("Char")
                sngArr4.Add("Char")
                sngArr4.Add("Char")
                sngArr4.Add("Char")
                sngArr4.Add("Char")
                sngArr4.Add("Char")
                sngArr4.Add("Char")
                sngArr4.Add("Char")
                sngArr4.Add("Char")
                sngArr4.Add("Char")
                sngArr4.Add("Number")
                sngArr4.Add("Char")
                sngArr4.Add("Number")
                sngArr4.Add("Char")
                sngArr4.Add("Char")
                sngArr4.Add("Char")
                sngArr4.Add("Char")
                sngArr4.Add("Char")
                sngArr4.Add("Char")
                sngArr4.Add("Char")

                sngArr1.Add("11")
                sngArr1.Add("9")
                sngArr1.Add("1")
                sngArr1.Add("2")
                sngArr1.Add("1")
                sngArr1.Add("50")
                sngArr1.Add("11")
                sngArr1.Add("100")
                sngArr1.Add("20")
                sngArr1.Add("100")
                sngArr1.Add("20")
                sngArr1.Add("100")
                sngArr1.Add("20")
                sngArr1.Add("20")
                sngArr1.Add("10")
                sngArr1.Add("1000")
                sngArr1.Add("15")
                sngArr1.Add("20")
                sngArr1.Add("15")
                sngArr1.Add("20")
                sngArr1.Add("10")
                sngArr1.Add("20")
                sngArr1.Add("20")
                sngArr1.Add("10")
                sngArr1.Add("20")
                sngArr1.Add("20")

                sngArr2.Add("Dealer TIN")
                sngArr2.Add("Assessment Year")
                sngArr2.Add("Tax Period")
                sngArr2.Add("Month")
                sngArr2.Add("Quarter")
                sngArr2.Add("Name Of Purchasing Dealer")
                sngArr2.Add("Tin")
                sngArr2.Add("Address")
                sngArr2.Add("State")
                sngArr2.Add("Place from which movement of goods commenced")
                sngArr2.Add("State from which movement of goods commenced")
                sngArr2.Add("Place to which the goods have been consigned")
                sngArr2.Add("State to which the goods have been consigned")
                sngArr2.Add("Invoice No.")
                sngArr2.Add("Invoice Date")
                sngArr2.Add("Commodity Name")
                sngArr2.Add("Quantity")
                sngArr2.Add("Unit")
                sngArr2.Add("Value of goods")
                sngArr2.Add("Serial No.form-c received from purchasing dealer")
                sngArr2.Add("Date of form-c received from purchasing dealer")
                sngArr2.Add("Name of state of issue of Form-C")
                sngArr2.Add("Transportation Document No.")
                sngArr2.Add("Transportation Document Date")
                sngArr2.Add("Sl.No. of form E-1/E-2 recieved")
                sngArr2.Add("Status of tax liability")
                sngArr3.Add("DealerTin")
                sngArr3.Add("AssYear")
                sngArr3.Add("TaxPeriod")
                sngArr3.Add("Month")
                sngArr3.Add("Quarter")
                sngArr3.Add("PName")
                sngArr3.Add("PTin")
                sngArr3.Add("PAddress")
                sngArr3.Add("PState")
                sngArr3.Add("PlaceGoodCmd")
                sngArr3.Add("StateGoodsCmd")
                sngArr3.Add("PlaceGoodConsig")
                sngArr3.Add("StateGoodConsig")
                sngArr3.Add("InvoiceNo")
                sngArr3.Add("InvoiceDate")
                sngArr3.Add("CommodityName")
                sngArr3.Add("Quantity")
                sngArr3.Add("Unit")
                sngArr3.Add("ValueGoods")
                sngArr3.Add("FormCNo")
                sngArr3.Add("FormCDate")
                sngArr3.Add("FormCState")
                sngArr3.Add("TransportDocNo")
                sngArr3.Add("TransportDocDate")
                sngArr3.Add("SNo_formE1E2")
                sngArr3.Add("StatusTax")
                LinkLabel3.Visible = True
                ' An empty annexure B sheet only relabels LinkLabel3; lblerr and PB5 are left as
                ' they were.
                If dt.Rows.Count = 0 Then
                    LinkLabel3.Text = "No Data"
                    Exit Sub
                End If

                ' The result is reported through LinkLabel3 and PB5, so annexure A's status on
                ' LinkLabel2 and PB4 is left untouched.
                If Not ReturnFormCST.Validate.CheckValues(dt, sngArr4, sngArr1, sngArr2, sngArr3, "CSTReturn_AnnxB", Path.GetDirectoryName(OpenFileDialog1.FileName).ToString) Then

                    lblerr.Text = "Error Found.Please refer to error file at " & Path.GetDirectoryName(OpenFileDialog1.FileName).ToString & "\FormCSTErrors"
                    ChoresColor = Color.Red
                    lblerr.ForeColor = ChoresColor
                    lblerr.Visible = True
                    LinkLabel3.Enabled = True
                    LinkLabel3.Text = "Remove Errors"
                    PB5.Visible = True
                    PB5.Image = PB5.ErrorImage
                Else
                    lblerr.Text = "XML Files created at " & Path.GetDirectoryName(OpenFileDialog1.FileName).ToString & "\XML"
                    ChoresColor = Color.Green
                    lblerr.ForeColor = ChoresColor
                    lblerr.Visible = True
                    LinkLabel3.Enabled = False
                    LinkLabel3.Text = "Success"
                    LinkLabel3.ForeColor = Color.Green
                    PB5.Visible = True
                End If

            End If
        End If

    End Sub
    ''' <summary>
    ''' This runs from the "Remove Errors" link. It reloads annexure B from the file rather than
    ''' reusing dt, because dt may hold whichever sheet was loaded last.
    ''' </summary>
    Private Sub LinkLabel3_LinkClicked_1(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel3.LinkClicked

        dt.Clear()
        dt.Dispose()
        SQL = "SELECT * FROM [FormCST_AnexureB$]"
        dt = SqlDataFunctions.LoadData(OpenFileDialog1.FileName, SQL, "Data")

        ' The link is hidden once the grid opens, so it cannot be clicked again until it is shown
        ' elsewhere.
        LinkLabel3.Visible = False
        GridData.Show()

        ' The grid receives the reloaded rows together with the row and column error positions
        ' kept in Validate, so those positions must match this sheet's row order.
        GridData.LoadDatagrid(dt, "CSTReturn_AnnxB", ReturnFormCST.Validate.RowErrAnnxB, ReturnFormCST.Validate.ColErrAnnxB)
    End Sub

    Private Sub TabPage2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TabPage2.Click

    End Sub
End Class
