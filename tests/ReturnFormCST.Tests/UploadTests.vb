Imports ReturnFormCST

''' <summary>
''' The upload tabs against the portal stand-in: a dealer's new return, uploads on an existing
''' receipt for each role, the nil return and the facilitation centre's receipt.
''' </summary>
Public Class UploadTests
    <Fact>
    Public Sub BtnUploadFilesANewReturnUnderOneReceipt()
        PortalStore()
        OnUi(Sub()
                 Using Window As New MenuPage()
                     ShowOn(Window, "D", Window.TabPage2)
                     Window.txtXml.Text = CheckedSample(Window)
                     ' A wrong password must be rejected with the message alone and no receipt.
                     ' The Trim on the next check allows only whitespace in lblRcpt.
                     Window.txtPwd.Text = "wrong"
                     Click(Window, "btnUpload_Click")
                     Assert.Equal("Invalid Password." & vbNewLine, Window.lblRcptMsg.Text)
                     Assert.Equal("", Window.lblRcpt.Text.Trim())

                     Window.txtPwd.Text = "dealer123"
                     Click(Window, "btnUpload_Click")
                     Dim Issued As String = Window.lblRcpt.Text
                     Assert.Matches("^\d{14}$", Issued)
                     Assert.StartsWith(">>Form-CST Main Form : Success" & vbNewLine, Window.lblRcptMsg.Text)
                     For Each Sheet As String In {"Form-CST Tax Paid", "Form-CST Turn Over", "Form-CST AnexureA", "Form-CST AnexureB", "FormCST_ListofInterstateSales"}
                         Assert.Contains(">> " & Sheet & " : Success" & vbNewLine, Window.lblRcptMsg.Text)
                     Next
                     ' Six sheets are stored: the main form and the five listed above, and the
                     ' turnover sheet is stored as FormCSTTurnOver_Taxable. The expected names are
                     ' sorted, so StoredSheets must return the names in that same sorted order.
                     Assert.Equal({"FormCSTMain", "FormCSTTaxPaid", "FormCSTTurnOver_Taxable", "FormCST_AnexureA", "FormCST_AnexureB", "FormCST_ListofInterstateSales"}.OrderBy(Function(F) F), StoredSheets(Issued))
                 End Using
             End Sub)
    End Sub
    ''' <summary>
    ''' The stand-in's record of a receipt.
    ''' </summary>
    Private Shared Function StoredReceipt(ByVal Receipt As String) As DataRow
        Dim Info As New DataTable
        ' The record is the first row of receipt.xml in that receipt's folder. A file with no rows
        ' would throw at Rows(0).
        Info.ReadXml(Path.Combine(PortalStore(), "receipts", Receipt, "receipt.xml"))
        Return Info.Rows(0)
    End Function

    <Fact>
    Public Sub Button5IssuesTheFcReceiptAndTheNilReturnsFinalOne()
        PortalStore()
        OnUi(Sub()
                 Using Window As New MenuPage()
                     ShowOn(Window, "F", Window.TabPage6)
                     ' The checks run from the outside in: first a wrong password, then a good
                     ' password with a rejected PAN, then success.
                     Assert.Equal({"Error - Invalid FC User ID or Password."}, AskFcReceipt(Window, "wrong"))
                     Assert.Equal({"Invalid Pan Number."}, AskFcReceipt(Window, "fc123", "ABCDE12345"))
                     Assert.Equal({"Records Updated successfully.Now go to Print Receipt"}, AskFcReceipt(Window, "fc123"))
                     ' The receipt number is read from the link's Name, not from its text.
                     Dim Issued As String = Window.lnkFCRC_PrintRC.Name
                     Assert.Matches("^\d{14}$", Issued)
                     Assert.Equal("12", StoredReceipt(Issued)("Month"))
                     Assert.Equal("N", StoredReceipt(Issued)("NilReturn"))

                     ' Checking the zero-return box before a second request gives a new, final
                     ' receipt. That receipt records NilReturn as Y and expects no sheet records,
                     ' while the first receipt recorded N.
                     Window.ChkFCRC_ZeroReturn.Checked = True
                     AskFcReceipt(Window, "fc123")
                     Issued = Window.lnkFCRC_PrintRC.Name
                     Assert.Equal("Your Final Receipt Number is - " & Issued & "(Note it for future references).", Window.lblFCRC_receiptNo.Text)
                     Assert.Equal("Y", StoredReceipt(Issued)("NilReturn"))
                     Assert.Equal("0", StoredReceipt(Issued)("ExpectedRecords"))
                 End Using
             End Sub)
    End Sub

    <Fact>
    Public Sub Button2FilesTheNilReturnWithItsPeriod()
        PortalStore()
        OnUi(Sub()
                 Using Window As New MenuPage()
                     ShowOn(Window, "D", Window.TabPage4)
                     Window.txtTIN.Text = "09876543210"
                     Window.txtZeroPwd.Text = "wrong"
                     Click(Window, "Button2_Click")
                     ' A wrong password is reported in txt_msgzr. The Answering wrapper is not
                     ' used here, so this message is expected on the form rather than in a message
                     ' box.
                     Assert.Equal("Invalid Password.", Window.txt_msgzr.Text)

                     Window.RadioButton_month.Checked = True
                     Window.txtZeroPwd.Text = "dealer123"
                     ' A monthly return with no month chosen is stopped by exactly this one
                     ' message box, before anything is filed.
                     Assert.Equal({"please select month for Monthly Return"}, Answering(Sub() Click(Window, "Button2_Click")))
                     Window.Combo_month.SelectedItem = "December"
                     Click(Window, "Button2_Click")
                     Assert.StartsWith("Your return has been uploaded successfully with Receipt Number :", Window.txt_msgzr.Text)
                     ' The receipt number is whatever follows the last colon of the success
                     ' message.
                     Dim Issued As String = Window.txt_msgzr.Text.Split(":"c).Last()
                     Assert.Equal({"FormCSTReturnMain"}, StoredSheets(Issued))
                     Dim Filed As New Xml.XmlDocument
                     Filed.Load(Path.Combine(PortalStore(), "receipts", Issued, "sheets", "FormCSTReturnMain.xml"))
                     ' December on a monthly return is filed as tax_period 2 with month1 12. The
                     ' assessment year is copied from the ddlFinYr drop-down.
                     Assert.Equal("2", Filed.SelectSingleNode("//tax_period").InnerText)
                     Assert.Equal("12", Filed.SelectSingleNode("//month1").InnerText)
                     Assert.Equal(Window.ddlFinYr.Text, Filed.SelectSingleNode("//assessment_year").InnerText)
                 End Using

                 ' A failed call is told to the user.
                 Using Window As New MenuPage()
                     ShowOn(Window, "D", Window.TabPage4)
                     Window.txtTIN.Text = "09876543210"
                     Window.txtZeroPwd.Text = "dealer123"
                     ' Reflection reaches the private FileUploadRef client. Its URL is then set
                     ' late-bound through Object, to a local port where the call can only fail.
                     Dim Client As Object = GetType(MenuPage).GetField("FileUploadRef", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(Window)
                     Client.Url = "http://127.0.0.1:9/UploadXmlFile.asmx"
                     ' The failure must come out as exactly one message box, not as an exception.
                     Assert.Single(Answering(Sub() Click(Window, "Button2_Click")))
                 End Using
             End Sub)
    End Sub

    <Fact>
    Public Sub Button4UploadsOnAnExistingReceiptForEachRole()
        PortalStore()
        OnUi(Sub()
                 ' Dealer: the receipt of a return filed just before.
                 Using Window As New MenuPage()
                     ShowOn(Window, "D", Window.TabPage2)
                     Window.txtXml.Text = CheckedSample(Window)
                     Window.txtPwd.Text = "dealer123"
                     Click(Window, "btnUpload_Click")
                     ' Selecting the tab and pumping messages lets the tab's own handlers run
                     ' before its fields are filled in.
                     Window.TabControl1.SelectedTab = Window.TabPage3
                     Application.DoEvents()
                     ' The same file that was just filed is uploaded again, first against an
                     ' unknown receipt and then against the receipt just issued.
                     Window.txtXMLFold.Text = Window.txtXml.Text
                     Window.txtUPwd.Text = "dealer123"
                     Window.txtURcpt.Text = "20991231999999"
                     Click(Window, "Button4_Click")
                     Assert.Contains(">> Form CST Main Form : Invalid Receipt Number.", Window.txtmsg1.Text)
                     Window.txtURcpt.Text = Window.lblRcpt.Text
                     Click(Window, "Button4_Click")
                     ' Six lines ending in " : Success" are expected: the main form plus the five
                     ' other sheets.
                     Assert.Equal(6, Window.txtmsg1.Text.Split({vbNewLine}, StringSplitOptions.RemoveEmptyEntries).Count(Function(Line) Line.EndsWith(" : Success")))
                 End Using

                 ' Service centre: a receipt known by VLE ID and reference number.
                 Using Window As New MenuPage()
                     ShowOn(Window, "C", Window.TabPage3)
                     Window.txtXMLFold.Text = CheckedSample(Window)
                     Window.txtURcpt.Text = "20250401000001"
                     Window.txtVLEID.Text = "VLE1001"
                     Window.txtRefNo.Text = "REF9999"
                     Click(Window, "Button4_Click")
                     Assert.Equal("Invalid Receipt Number,VLE ID or Reference Number.", Window.txtmsg1.Text)
                     Window.txtRefNo.Text = "REF5001"
                     Click(Window, "Button4_Click")
                     Assert.Contains(">> Form-CST Tax Paid : Success", Window.txtmsg1.Text)
                     Assert.Equal(6, StoredSheets("20250401000001").Length)
                 End Using

                 ' Facilitation centre: the temporary receipt it issued.
                 Using Window As New MenuPage()
                     ShowOn(Window, "F", Window.TabPage6)
                     ' The facilitation centre first obtains a temporary receipt through Button5,
                     ' as in the test above. It then uploads against that receipt.
                     AskFcReceipt(Window, "fc123")
                     Dim Issued As String = Window.lnkFCRC_PrintRC.Name
                     Window.TabControl1.SelectedTab = Window.TabPage3
                     Application.DoEvents()
                     Window.txtXMLFold.Text = CheckedSample(Window)
                     Window.txtFCUP_UserId.Text = "FC001"
                     Window.txtFCUP_Pwd.Text = "fc123"
                     Window.txtURcpt.Text = "20991231999999"
                     Click(Window, "Button4_Click")
                     ' An unknown receipt is refused with one combined message, so the failing
                     ' part is not named.
                     Assert.Equal("Invalid Receipt Number,FC User ID or FC Password.", Window.txtmsg1.Text)
                     Window.txtURcpt.Text = Issued
                     Window.txtFCUP_Pwd.Text = "wrong"
                     ' With the right receipt but a wrong password, the refusal shows up on the
                     ' main-form line. The message box raised is captured but not checked.
                     Answering(Sub() Click(Window, "Button4_Click"))
                     Assert.Contains(">> Form CST Main Form : Invalid FC User ID or Password.", Window.txtmsg1.Text)
                     Window.txtFCUP_Pwd.Text = "fc123"
                     ' The successful upload confirms the same receipt number in a message box. It
                     ' also shows the print-report link and stores all six sheets.
                     Assert.Equal({"Your Receipt Number Is : " & Issued & vbNewLine & "Note this receipt number for future references."}, Answering(Sub() Click(Window, "Button4_Click")))
                     Assert.True(Window.lnkFCUP_PrintReport.Visible)
                     Assert.Contains(">> Form-CST Annexure-B : Success", Window.txtmsg1.Text)
                     Assert.Equal(6, StoredSheets(Issued).Length)
                 End Using
             End Sub)
    End Sub
End Class
