' Validates an interstate sales workbook and turns it into upload output, then requests a receipt
' number from the remote upload service and prints temporary and acknowledgement receipts for it.
' The workbook path comes from OpenFileDialog1 and is passed to LoadData and CheckValues. The
' form-level table dt is shared between the validation handler and LinkLabel8's handler, which
' reloads the sheet and shows it in GridData. Every service call sends a six-digit random key with
' a double MD5 checksum of password and user id. A successful receipt request stores the receipt
' number in lnkFCRC_PrintRC.Name, so the temporary receipt can only be printed after Button5
' succeeds. The radio and checkbox handlers keep the period combos, record count and date picker
' consistent with the chosen return type. ListItem pairs a value with display text.
Partial Public Class MenuPage
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The 15 passed to ChkValidExcelFile matches the 15 entries in each of the four parallel
    ''' column lists built below. Output folders are created next to the chosen workbook before the
    ''' sheet is checked. The handler reads OpenFileDialog1.FileName but never opens the dialog, so
    ''' it relies on an earlier selection.
    ''' </summary>
    Private Sub lnkListOfISales_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lnkListOfISales.LinkClicked
        fso1 = New Scripting.FileSystemObject
        Dim ColList As ArrayList
        Dim MaxLengthList As ArrayList
        Dim ColHeaderList As ArrayList
        Dim ColUploadHeaderList As ArrayList

        ' Only the file name is upper-cased and compared, so "formcst.xlsx" in any folder is
        ' accepted, while any other name is rejected before anything is created.
        If UCase(System.IO.Path.GetFileName(OpenFileDialog1.FileName)) <> "FORMCST.XLS" And UCase(System.IO.Path.GetFileName(OpenFileDialog1.FileName)) <> "FORMCST.XLSX" Then
            MsgBox("Sorry, Incorrect file selected", MsgBoxStyle.Critical, "File not correct")
        Else
            ' Folders are made beside the workbook: for C:\Data\FormCST.xlsx they are
            ' C:\Data\FormCSTErrors, C:\Data\XML and C:\Data\ZIP. Checking FolderExists first
            ' matters because FileSystemObject.CreateFolder raises an error when the folder
            ' already exists.
            If Not fso1.FolderExists(System.IO.Path.GetDirectoryName(OpenFileDialog1.FileName) & "\FormCSTErrors") Then
                fso1.CreateFolder(System.IO.Path.GetDirectoryName(OpenFileDialog1.FileName) & "\FormCSTErrors")
            End If
            If Not fso1.FolderExists(System.IO.Path.GetDirectoryName(OpenFileDialog1.FileName) & "\XML") Then
                fso1.CreateFolder(System.IO.Path.GetDirectoryName(OpenFileDialog1.FileName) & "\XML")
            End If

            If Not fso1.FolderExists(System.IO.Path.GetDirectoryName(OpenFileDialog1.FileName) & "\ZIP") Then
                fso1.CreateFolder(System.IO.Path.GetDirectoryName(OpenFileDialog1.FileName) & "\ZIP")
            End If


            If Not ChkValidExcelFile(OpenFileDialog1.FileName, "FormCST_ListofInterstateSales", 15) Then

                lblerr.ForeColor = Color.Red
                lblerr.Text = "Invalid Excel File.Please download Latest Excel Files from www.comtaxup.nic.in"
                lblerr.Visible = True
            Else

                ' dt is a form-level field that LinkLabel8's handler also replaces, so the
                ' previous table is cleared and disposed before the new sheet is loaded into it.
                dt.Clear()
                dt.Dispose()
                SQL = "SELECT * FROM [FormCST_ListofInterstateSales$]"
                dt = SqlDataFunctions.LoadData(OpenFileDialog1.FileName, SQL, "FormCST_ListofInterstateSales")

                ' The four lists are parallel and are read by position, so entry i of each
                ' describes the same column. Index 0 is type "TIN", max length 11, header "Dealer
                ' TIN", upload name "DealerTin". Index 13 is "CommCode" with length 8. Adding or
                ' reordering a column means changing all four lists and the count passed to
                ' ChkValidExcelFile.
                ColList = New ArrayList
                MaxLengthList = New ArrayList
                ColHeaderList = New ArrayList
                ColUploadHeaderList = New ArrayList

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
                ColList.Add("Number")
                ColList.Add("Number")
                ColList.Add("Number")
                ColList.Add("CommCode")
                ColList.Add("Char")

                ' Lengths are stored as strings, not numbers, and are passed to CheckValues in
                ' that form.
                MaxLengthList.Add("11")
                MaxLengthList.Add("9")
                MaxLengthList.Add("1")
                MaxLengthList.Add("2")
                MaxLengthList.Add("1")
                MaxLengthList.Add("11")
                MaxLengthList.Add("50")
                MaxLengthList.Add("100")
                MaxLengthList.Add("20")
                MaxLengthList.Add("10")
                MaxLengthList.Add("15")
                MaxLengthList.Add("15")
                MaxLengthList.Add("15")
                MaxLengthList.Add("8")
                MaxLengthList.Add("20")

                ColHeaderList.Add("Dealer TIN")
                ColHeaderList.Add("Assessment Year")
                ColHeaderList.Add("Tax Period")
                ColHeaderList.Add("Month")
                ColHeaderList.Add("Quarter")
                ColHeaderList.Add("Tin No. of Purchaser")
                ColHeaderList.Add("Name of Purchaser")
                ColHeaderList.Add("Address of Purchaser")
                ColHeaderList.Add("Invoice No.")
                ColHeaderList.Add("Invoice Date")
                ColHeaderList.Add("Sales value of goods")
                ColHeaderList.Add("Amount of tax charged")
                ColHeaderList.Add("Total ammount of Invoice")
                ColHeaderList.Add("Commodity code of goods sold")
                ColHeaderList.Add("S.no. of Form-C received")

                ColUploadHeaderList.Add("DealerTin")
                ColUploadHeaderList.Add("AssYear")
                ColUploadHeaderList.Add("TaxPeriod")
                ColUploadHeaderList.Add("Month")
                ColUploadHeaderList.Add("Quarter")
                ColUploadHeaderList.Add("PTin")
                ColUploadHeaderList.Add("PName")
                ColUploadHeaderList.Add("PAddress")
                ColUploadHeaderList.Add("InvoiceNo")
                ColUploadHeaderList.Add("InvoiceDate")
                ColUploadHeaderList.Add("SalesValueOfGoods")
                ColUploadHeaderList.Add("AmmountOfTaxCharged")
                ColUploadHeaderList.Add("TotalAmmountOfInvoice")
                ColUploadHeaderList.Add("CommodityCodeOfGoodsSold")
                ColUploadHeaderList.Add("SNOFormC")

                ' The status link is shown whatever the outcome; only its text, colour and enabled
                ' state differ between the no-data, error and success branches.
                LinkLabel8.Visible = True
                ' An empty sheet only changes its own label and stops before CheckValues.
                If dt.Rows.Count = 0 Then
                    LinkLabel8.Text = "No Data"
                    Exit Sub
                End If

                ' CheckValues gets the workbook's directory as its base path. The messages point
                ' to FormCSTErrors on failure and to XML on success. On failure LinkLabel8 becomes
                ' an enabled "Remove Errors" link that opens the rows in the grid. On success it
                ' is disabled so it cannot be clicked.
                If Not CheckValues(dt, ColList, MaxLengthList, ColHeaderList, ColUploadHeaderList, "FormCST_ListofInterstateSales", System.IO.Path.GetDirectoryName(OpenFileDialog1.FileName).ToString) Then
                    lblerr.Text = "Error Found.Please refer to error file at " & System.IO.Path.GetDirectoryName(OpenFileDialog1.FileName).ToString & "\FormCSTErrors"

                    lblerr.ForeColor = Color.Red
                    lblerr.Visible = True
                    LinkLabel8.Enabled = True
                    LinkLabel8.Text = "Remove Errors"
                    PB6.Visible = True
                    ' On failure PB6 shows its ErrorImage. On success it is only made visible and
                    ' keeps whatever image it already has.
                    PB6.Image = PB6.ErrorImage
                Else
                    lblerr.Text = "XML Files created at " & System.IO.Path.GetDirectoryName(OpenFileDialog1.FileName).ToString & "\XML"
                    lblerr.ForeColor = Color.Green
                    lblerr.Visible = True
                    LinkLabel8.Enabled = False
                    LinkLabel8.Text = "Success"
                    LinkLabel8.ForeColor = Color.Green
                    PB6.Visible = True
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' The sheet is read again from disk, with table name "Data" instead of the sheet name used
    ''' during validation. It is handed to GridData with RowErrISSales and ColErrISSales. The link
    ''' is hidden so the grid is only reopened after another validation run.
    ''' </summary>
    Private Sub LinkLabel8_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel8.LinkClicked

        dt.Clear()
        dt.Dispose()
        SQL = "SELECT * FROM [FormCST_ListofInterstateSales$]"
        dt = SqlDataFunctions.LoadData(OpenFileDialog1.FileName, SQL, "Data")
        LinkLabel8.Visible = False

        GridData.Show()
        GridData.LoadDatagrid(dt, "FormCST_ListofInterstateSales", RowErrISSales, ColErrISSales)
    End Sub


    ''' <summary>
    ''' The digital-signature dropdown is usable only while the checkbox is ticked.
    ''' </summary>
    Private Sub Chk_ZeroR_DigiSign_CheckedChanged(sender As Object, e As EventArgs) Handles Chk_ZeroR_DigiSign.CheckedChanged
        If Chk_ZeroR_DigiSign.Checked Then
            ddlZeroR_Digisign.Enabled = True
        Else
            ddlZeroR_Digisign.Enabled = False

        End If
    End Sub

    Private Sub btnRptAck_Click(sender As Object, e As EventArgs)

    End Sub

    Private Sub ITCCFrwd_TextChanged(sender As Object, e As EventArgs)

    End Sub
    Private Sub lnkFCUP_PrintReport_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs)

    End Sub

    Private Sub lnkcommAgent_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs)

    End Sub

    Private Sub lnkAnnxB1_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs)

    End Sub

    Private Sub lnkAnnxB_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs)

    End Sub

    Private Sub lnkAnnxA2_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs)

    End Sub

    Private Sub lnkAnnxA1_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs)

    End Sub

    Private Sub lnkAnnxA_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs)

    End Sub

    Private Sub lnkBankDtl_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs)

    End Sub

    Private Sub TaxDtlP_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs)

    End Sub

    Private Sub LinkLabel7_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs)

    End Sub

    Private Sub LinkLabel9_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs)

    End Sub

    Private Sub LinkLabel10_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs)

    End Sub

    Private Sub LinkLabel11_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs)

    End Sub

    Private Sub LinkLabel12_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs)

    End Sub

    Private Sub LinkLabel13_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs)

    End Sub

    Private Sub LinkLabel14_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs)

    End Sub

    Private Sub LinkLabel16_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs)

    End Sub

    Private Sub LinkLabel15_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs)

    End Sub

    Private Sub LinkLabel18_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs)

    End Sub

    Private Sub LinkLabel17_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs)

    End Sub

    Private Sub LinkLabel20_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs)

    End Sub

    Private Sub LinkLabel19_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs)

    End Sub

    Private Sub RadioButton3_CheckedChanged(sender As Object, e As EventArgs)

    End Sub

    Private Sub RadioButton2_CheckedChanged(sender As Object, e As EventArgs)

    End Sub

    Private Sub RadioButton1_CheckedChanged(sender As Object, e As EventArgs)

    End Sub
    Private Sub ChkFCRC_ZeroReturn_CheckedChanged(sender As Object, e As EventArgs)

    End Sub

    Private Sub FCRC_RBDigitisedNo_CheckedChanged(sender As Object, e As EventArgs)

    End Sub

    Private Sub FCRC_RBDigitisedYes_CheckedChanged(sender As Object, e As EventArgs)

    End Sub

    Private Sub Button5_Click(sender As Object, e As EventArgs)
    End Sub

    Private Sub lnkFCRC_PrintRC_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs)
    End Sub

    ''' <summary>
    ''' Inputs are checked in a fixed order and the handler stops at the first failure with a
    ''' message. It then maps the return period to numeric codes, builds the checksum, and asks
    ''' FC_GetReceiptNumber for a receipt. A 14-character reply counts as a receipt number; any
    ''' other reply is shown as error text.
    ''' </summary>
    Private Sub Button5_Click_1(sender As Object, e As EventArgs) Handles Button5.Click
        Dim ChksumEncStr As String = String.Empty
        Dim RandomKey As String = String.Empty
        Dim Returntype As String
        Dim DigitisedStr As String = String.Empty
        Dim ReceiptStr As String
        Dim Month As String
        Dim Quarter As String
        ' Index 0 of each period combo acts as the "nothing chosen" entry. The period radio
        ' handlers reset the combos to it, so a month or quarter must be picked again after
        ' switching.
        If FCRC_RBMonth.Checked = True And FC_ComboMonth.SelectedIndex = 0 Then
            MsgBox("please select month for Monthly Return")
            Exit Sub
        ElseIf (FCRC_RBQuarter.Checked = True And FC_ComboQuarter.SelectedIndex = 0) Then
            MsgBox("please select quarter for Quarterly Return")
            Exit Sub
        ElseIf (String.IsNullOrEmpty(Trim(txtFCRC_challanamt.Text)) Or Trim(txtFCRC_challanamt.Text) = "") Then
            MsgBox("Please enter Challans Amount.")
            Exit Sub
        ElseIf Not IsNumeric(txtFCRC_challanamt.Text.Trim) Then
            MsgBox("Challan Amount must be numeric.")
            Exit Sub
        ElseIf (String.IsNullOrEmpty(Trim(txtFCRC_Panno.Text)) Or Trim(txtFCRC_Panno.Text) = "") Then
            MsgBox("Please enter Pan Number.")
            Exit Sub
        ElseIf Not System.Text.RegularExpressions.Regex.IsMatch(txtFCRC_Panno.Text.Trim(), "^([a-zA-Z]{5})(\d{4})([a-zA-Z]{1})$") Then
            MsgBox("Invalid Pan Number.")
            Exit Sub
        ElseIf Not (GotInternet) Then
            MsgBox("You are NOT connected to Internet")
            GoTo FootMsg
        End If

        ' Return type codes sent to the service are 1 for yearly, 2 for monthly and 3 for
        ' quarterly. Whichever of Month and Quarter does not apply is sent as "0".
        If FCRC_RBYear.Checked = True Then
            Returntype = "1"
            Month = "0"
            Quarter = "0"
        End If

        If FCRC_RBMonth.Checked = True Then
            Returntype = "2"
            Quarter = "0"
            ' The selected month text is upper-cased and compared with the exact spellings in
            ' these Case lines. A combo item spelled any other way sets no month number.
            Select Case UCase(FC_ComboMonth.SelectedItem)
                Case "JANUARY"
                    Month = "1"
                Case "FEBUARY"
                    Month = "2"
                Case "MARCH"
                    Month = "3"
                Case "APRIL"
                    Month = "4"
                Case "MAY"
                    Month = "5"
                Case "JUNE"
                    Month = "6"
                Case "JULY"
                    Month = "7"
                Case "AUGUST"
                    Month = "8"
                Case "SEPTEMBER"
                    Month = "9"
                Case "OCTOBER"
                    Month = "10"
                Case "NOVEMBER"
                    Month = "11"
                Case "DECEMBER"
                    Month = "12"

            End Select
        End If

        If FCRC_RBQuarter.Checked = True Then
            Returntype = "3"
            Month = "0"
            Select Case UCase(FC_ComboQuarter.SelectedItem)
                Case "I"
                    Quarter = "1"
                Case "II"
                    Quarter = "2"
                Case "III"
                    Quarter = "3"
                Case "IV"
                    Quarter = "4"

            End Select
        End If
        ' This check comes after the period mapping. A zero return and the "not digitised" option
        ' both set the field to 0, so they always pass it.
        If Not IsNumeric(txtFCRC_ExpectedNoRec.Text.Trim) Then
            MsgBox("Expected number of Records must be numeric.")
            Exit Sub

        End If

        ' If neither digitised option is checked, DigitisedStr stays empty and is sent that way.
        If FCRC_RBDigitisedYes.Checked = True Then
            DigitisedStr = "Y"
        ElseIf FCRC_RBDigitisedNo.Checked = True Then
            DigitisedStr = "N"
        End If

        ' The key is drawn between 100000 and 999999. The checksum is MD5 of password followed by
        ' the trimmed user id, lower-cased, with the key appended, hashed again with MD5 and
        ' upper-cased. For password "p", user "u" and key "123456", the second hash input is the
        ' lower-case MD5 of "pu" followed by "123456".
        RandomKey = RandomNumber(100000, 999999)
        ChksumEncStr = UCase(GetMD5Hash(LCase(GetMD5Hash(txtFCRC_FcPwd.Text + Trim(txtFCRC_FcUserId.Text))) + RandomKey))
        ' The date is formatted day/month/year with two-digit day and month, so day 5 of month 3
        ' starts "05/03/". The untrimmed user id text is passed here, while the checksum above
        ' uses the trimmed one.
        ReceiptStr = FileUploadRef.FC_GetReceiptNumber(Me.txtFCRC_FcUserId.Text, ChksumEncStr, RandomKey, "LOADFORMCSTXMLFILE", ToolVersion, txtFCRC_Tinno.Text, Returntype, FC_ComboAssYear.SelectedItem, Month, Quarter, "1", txtFCRC_challanamt.Text, txtFCRC_Panno.Text, FCRC_DatePicker.Value.Date.ToString("dd/MM/yyyy"), "FORM-CST", txtFCRC_ExpectedNoRec.Text.Trim(), DigitisedStr)
        ' Length is the only success test. btnRptAck_Click_1 likewise accepts only a 14-character
        ' numeric receipt number.
        If Len(ReceiptStr) = 14 Then
            MessageBox.Show("Records Updated successfully.Now go to Print Receipt")
            lnkFCRC_PrintRC.Visible = True
            ' The receipt number is kept in the link's Name property;
            ' lnkFCRC_PrintRC_LinkClicked_1 reads it back from there to request the temporary
            ' receipt.
            lnkFCRC_PrintRC.Name = ReceiptStr
            txtFCRC_Panno.Text = ""
            lblFCRC_receiptNo.Text = ""
            ' For a zero return, FC_ZeroReturn is sent the same key, checksum and period codes
            ' with two "0" values. Its return value is not read. The receipt is then shown as
            ' final and the temporary-receipt link is hidden again.
            If ChkFCRC_ZeroReturn.Checked = True Then

                FileUploadRef.FC_ZeroReturn(Me.txtFCRC_FcUserId.Text, ChksumEncStr, RandomKey, ReceiptStr, "FormCSTReturnMain", Me.txtFCRC_Tinno.Text, Me.FC_ComboAssYear.SelectedItem, Returntype, Month, Quarter, "0", "0")
                lblFCRC_receiptNo.Text = "Your Final Receipt Number is" & " - " & ReceiptStr & "(Note it for future references)."
                lblFCRC_receiptNo.Visible = True
                lnkFCRC_PrintRC.Visible = False


            End If
        Else

            MessageBox.Show("Error - " & ReceiptStr)
        End If
FootMsg:

    End Sub

    ''' <summary>
    ''' Ticking zero return forces "not digitised", a record count of 0 and disabled date and count
    ''' fields. Setting FCRC_RBDigitisedNo.Checked here also runs its own handler, which resets the
    ''' date picker to now. Unticking restores "digitised" and clears the count so it must be typed
    ''' again.
    ''' </summary>
    Private Sub ChkFCRC_ZeroReturn_CheckedChanged_1(sender As Object, e As EventArgs) Handles ChkFCRC_ZeroReturn.CheckedChanged
        If ChkFCRC_ZeroReturn.Checked Then
            GroupBox_FCRCDigitised.Enabled = False
            txtFCRC_ExpectedNoRec.Text = 0
            txtFCRC_ExpectedNoRec.Enabled = False
            FCRC_DatePicker.Enabled = False
            FCRC_RBDigitisedNo.Checked = True
        Else
            GroupBox_FCRCDigitised.Enabled = True
            FCRC_RBDigitisedYes.Checked = True
            txtFCRC_ExpectedNoRec.Text = ""
            txtFCRC_ExpectedNoRec.Enabled = True
            FCRC_DatePicker.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' CheckedChanged runs both when a radio becomes checked and when it becomes unchecked, so
    ''' these handlers run for both radios involved in a switch.
    ''' </summary>
    Private Sub FCRC_RBMonth_CheckedChanged(sender As Object, e As EventArgs) Handles FCRC_RBMonth.CheckedChanged
        FC_ComboMonth.SelectedIndex = 0
        FC_ComboMonth.Enabled = True
        FC_ComboQuarter.Enabled = False
    End Sub

    ''' <summary>
    ''' A yearly return needs no month or quarter, so both combos go back to the placeholder and are
    ''' locked.
    ''' </summary>
    Private Sub FCRC_RBYear_CheckedChanged(sender As Object, e As EventArgs) Handles FCRC_RBYear.CheckedChanged
        FC_ComboMonth.SelectedIndex = 0
        FC_ComboQuarter.SelectedIndex = 0
        FC_ComboMonth.Enabled = False
        FC_ComboQuarter.Enabled = False
    End Sub

    Private Sub FCRC_RBQuarter_CheckedChanged(sender As Object, e As EventArgs) Handles FCRC_RBQuarter.CheckedChanged
        FC_ComboQuarter.SelectedIndex = 0
        FC_ComboMonth.Enabled = False
        FC_ComboQuarter.Enabled = True
    End Sub

    ''' <summary>
    ''' Choosing "digitised" clears the expected record count, so Button5's numeric check fails
    ''' until a count is entered.
    ''' </summary>
    Private Sub FCRC_RBDigitisedYes_CheckedChanged_1(sender As Object, e As EventArgs) Handles FCRC_RBDigitisedYes.CheckedChanged
        txtFCRC_ExpectedNoRec.Text = ""
        txtFCRC_ExpectedNoRec.Enabled = True
        FCRC_DatePicker.Enabled = True
    End Sub

    ''' <summary>
    ''' Choosing "not digitised" fixes the record count at 0 and the date at the current time, and
    ''' locks both fields.
    ''' </summary>
    Private Sub FCRC_RBDigitisedNo_CheckedChanged_1(sender As Object, e As EventArgs) Handles FCRC_RBDigitisedNo.CheckedChanged
        txtFCRC_ExpectedNoRec.Text = 0
        txtFCRC_ExpectedNoRec.Enabled = False
        FCRC_DatePicker.Enabled = False
        FCRC_DatePicker.Value = DateTime.Now
    End Sub

    ''' <summary>
    ''' A fresh random key and checksum are built for each request, reusing the credentials on the
    ''' receipt tab. A dataset with an "Error" table shows its first cell. Otherwise a "Data" table
    ''' must exist, and the row count is taken from the first table before the report is written.
    ''' </summary>
    Private Sub lnkFCRC_PrintRC_LinkClicked_1(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lnkFCRC_PrintRC.LinkClicked
        Dim myReports As New Reports
        Dim ds As New DataSet

        Dim ChksumEncStr As String
        Dim RandomKey As String
        Dim UserId As String
        Dim ReceiptNo As String


        If Not (GotInternet) Then
            MsgBox("You are NOT connected to Internet")
            Exit Sub
        Else
            RandomKey = RandomNumber(100000, 999999)
            UserId = txtFCRC_FcUserId.Text
            ChksumEncStr = UCase(GetMD5Hash(LCase(GetMD5Hash(txtFCRC_FcPwd.Text + UserId)) + RandomKey))
            ReceiptNo = lnkFCRC_PrintRC.Name

            ds = FileUploadRef.FC_TemporaryReceiptReport(ReceiptNo, UserId, ChksumEncStr, RandomKey)

            If ds.Tables.Contains("Error") Then
                MessageBox.Show(ds.Tables("Error").Rows(0).Item(0).ToString)
            Else
                If ds.Tables.Contains("Data") Then
                    If ds.Tables(0).Rows.Count > 0 Then


                        myReports.FCRC_PrintTemporaryReceipt(ds, ReceiptNo)
                        MessageBox.Show("Report Has been saved on your Desktop.!!")

                    Else
                        MessageBox.Show("Records Not Found...!!!")

                    End If
                Else

                    MessageBox.Show("Records Not Found...!!!")

                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Copies the receipt number stored in the link's Name, plus the upload tab's credentials, into
    ''' the report tab fields. It then moves to the next tab by index, so the report tab must follow
    ''' the upload tab.
    ''' </summary>
    Private Sub lnkFCUP_PrintReport_LinkClicked_1(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lnkFCUP_PrintReport.LinkClicked
        txtRptReceiptNo.Text = lnkFCUP_PrintReport.Name
        txtRptNFCID.Text = txtFCUP_UserId.Text
        txtRptNFCpwd.Text = txtFCUP_Pwd.Text
        TabControl1.SelectTab(TabControl1.SelectedIndex + 1)

    End Sub

    ''' <summary>
    ''' The receipt number must be exactly 14 characters and numeric before any request is made. The
    ''' reply is handled like the temporary receipt: an "Error" table's first cell is shown,
    ''' otherwise a "Data" table with rows is required.
    ''' </summary>
    Private Sub btnRptAck_Click_1(sender As Object, e As EventArgs) Handles btnRptAck.Click
        Dim myReports As New Reports
        Dim ds As New DataSet
        Dim ChksumEncStr As String
        Dim RandomKey As String
        Dim UserId As String

        If Not (GotInternet) Then
            MsgBox("You are NOT connected to Internet")
            Exit Sub
        ElseIf txtRptReceiptNo.Text.Length <> 14 Or Not IsNumeric(txtRptReceiptNo.Text) Then
            MsgBox("Invalid Receipt No.")
            Exit Sub
        End If

        RandomKey = RandomNumber(100000, 999999)
        UserId = txtRptNFCID.Text
        ChksumEncStr = UCase(GetMD5Hash(LCase(GetMD5Hash(txtRptNFCpwd.Text + UserId)) + RandomKey))
        ds = FileUploadRef.FC_AcknowledgementReport(txtRptReceiptNo.Text, UserId, ChksumEncStr, RandomKey, "FORMCST")

        If ds.Tables.Contains("Error") Then
            MessageBox.Show(ds.Tables("Error").Rows(0).Item(0).ToString)
        Else
            If ds.Tables.Contains("Data") Then
                If ds.Tables(0).Rows.Count > 0 Then
                    myReports.FC_PrintAckReceipt(ds, txtRptReceiptNo.Text, Me.txtRptNFCID.Text)
                    MessageBox.Show("Report Has been saved on your Desktop.!!")
                Else
                    MessageBox.Show("Records Not Found...!!!")
                End If
            Else
                MessageBox.Show("Records Not Found...!!!")

            End If

        End If
    End Sub

End Class

''' <summary>
''' Value and Text are plain read/write wrappers over mID and mName, with no checks on what is
''' stored.
''' </summary>
Public Class ListItem

    'A simple Custom class to address ComboBoxes annoying lack of a
    'ValueMember/DisplayMember system like in .Net's built in data objects.

    Private mID As String
    Private mName As String
    ''' <summary>
    ''' Arguments are in the order value, then display text.
    ''' </summary>
    Public Sub New(ByVal Value As String, ByVal Text As String)

        mID = Value
        mName = Text

    End Sub
    Public Property Value() As String

        Get
            Return mID
        End Get
        Set(ByVal value As String)
            mID = value

        End Set

    End Property
    Public Property Text() As String
        Get
            Return mName
        End Get
        Set(ByVal value As String)
            mName = value

        End Set

    End Property

End Class
