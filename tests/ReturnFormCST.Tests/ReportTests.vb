Imports iTextSharp.text.pdf
Imports ReturnFormCST

''' <summary>
''' The facilitation centre's receipts as PDF files on the Desktop.
''' </summary>
Public Class ReportTests
    ''' <summary>
    ''' Both receipts are expected to be written to this folder, named by report type and receipt
    ''' number.
    ''' </summary>
    Private Shared ReadOnly Desktop As String = Environment.GetFolderPath(Environment.SpecialFolder.Desktop)

    ''' <summary>
    ''' Page 1's raw content stream is decoded as ASCII, so shown text appears as PDF string
    ''' literals in parentheses, which is why the assertions search for "(…)". The reader is closed
    ''' before the file is deleted, and deletion in Finally keeps a later run from finding an old
    ''' report.
    ''' </summary>
    Private Shared Function PageText(ByVal Pdf As String) As String
        Dim Reader As New PdfReader(Pdf)
        Try
            Return Text.Encoding.ASCII.GetString(Reader.GetPageContent(1))
        Finally
            Reader.Close()
            File.Delete(Pdf)
        End Try
    End Function

    <Fact>
    Public Sub TheTemporaryReceiptAndTheAcknowledgementArePrinted()
        ' The facilitation-centre receipt request goes to the portal, so the server must be
        ' running and the settings pointed at it first.
        PortalStore()
        OnUi(Sub()
                 Using Window As New MenuPage()
                     ShowOn(Window, "F", Window.TabPage6)
                     AskFcReceipt(Window, "fc123")
                     ' After a successful request the receipt number is read from the print link's
                     ' Name.
                     Dim Issued As String = Window.lnkFCRC_PrintRC.Name

                     Window.txtFCRC_FcPwd.Text = "wrong"
                     Assert.Equal({"Invalid FC User ID or Password."}, Answering(Sub() Click(Window, "lnkFCRC_PrintRC_LinkClicked_1")))
                     ' A rejected password must leave no report behind on the Desktop.
                     Assert.False(File.Exists(Path.Combine(Desktop, "TemporaryReceipt_" & Issued & ".pdf")))
                     Window.txtFCRC_FcPwd.Text = "fc123"
                     Assert.Equal({"Report Has been saved on your Desktop.!!"}, Answering(Sub() Click(Window, "lnkFCRC_PrintRC_LinkClicked_1")))
                     Dim Receipt As String = PageText(Path.Combine(Desktop, "TemporaryReceipt_" & Issued & ".pdf"))
                     Assert.Contains("(Form CST - Temporary Receipt)", Receipt)
                     Assert.Contains("(Receipt Number : " & Issued & ")", Receipt)
                     Assert.Contains("(ABCDE1234F)", Receipt)

                     ' Upload on the receipt, then the link leads to "Print Reports".
                     Window.TabControl1.SelectedTab = Window.TabPage3
                     Application.DoEvents()
                     Window.txtXMLFold.Text = CheckedSample(Window)
                     Window.txtFCUP_UserId.Text = "FC001"
                     Window.txtFCUP_Pwd.Text = "fc123"
                     Window.txtURcpt.Text = Issued
                     ' The upload's message boxes are closed but not checked; only the reports
                     ' that follow are asserted.
                     Answering(Sub() Click(Window, "Button4_Click"))
                     Click(Window, "lnkFCUP_PrintReport_LinkClicked_1")
                     ' Following the link must switch the window to the report tab.
                     Assert.Same(Window.TabPage7, Window.TabControl1.SelectedTab)
                     Window.txtRptNFCpwd.Text = "wrong"
                     Assert.Equal({"Invalid FC User ID or Password."}, Answering(Sub() Click(Window, "btnRptAck_Click_1")))
                     Window.txtRptNFCpwd.Text = "fc123"
                     Assert.Equal({"Report Has been saved on your Desktop.!!"}, Answering(Sub() Click(Window, "btnRptAck_Click_1")))
                     Dim Acknowledgement As String = PageText(Path.Combine(Desktop, "AcknowledgementReceipt_" & Issued & ".pdf"))
                     Assert.Contains("(Form CST - Acknowledgement Receipt)", Acknowledgement)
                     Assert.Contains("(Facilitation Centre User : FC001)", Acknowledgement)
                     Assert.Contains("(FormCST_AnexureB)", Acknowledgement)
                 End Using
             End Sub)
    End Sub
End Class
