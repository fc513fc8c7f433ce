Imports System.Security.Cryptography.X509Certificates
Imports ReturnFormCST

''' <summary>
''' The digital certificate jobs, with the test certificate in the current user's "My" store and
''' with none.
''' </summary>
Public Class CertificateTests
    ''' <summary>
    ''' Loaded once for the class from the repository's test data. Every test compares the combo
    ''' items and detail labels against this certificate's serial number, thumbprint and validity
    ''' dates.
    ''' </summary>
    Private Shared ReadOnly Dealer As New X509Certificate2(Path.Combine(RepoRoot, "tests", "ReturnFormCST.Tests", "data", "dealer.cer"))

    ''' <summary>
    ''' Act runs only while Dealer sits in the current user's "My" store. Because removal is in
    ''' Finally, a failed assertion still takes the certificate out again, and the test that expects
    ''' no certificates does not find it.
    ''' </summary>
    Private Shared Sub WithCertificate(ByVal Act As Action)
        ' The certificate is added before Act runs, so any MenuPage that Act constructs already
        ' finds it in the store when its combos are filled.
        Dim Store As New X509Store(StoreName.My, StoreLocation.CurrentUser)
        Store.Open(OpenFlags.ReadWrite)
        Store.Add(Dealer)
        Try
            ' OnUi blocks until Act has finished on the windows' thread and rethrows its failure
            ' wrapped, so the Finally below runs only after the window is disposed.
            OnUi(Act)
        Finally
            ' Removal comes before Close because the store must still be open to change it.
            Store.Remove(Dealer)
            Store.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Index 0 is the "Select" placeholder, so index 1 is the first certificate listed, which is
    ''' Dealer when it is the only one in the store. The box is enabled first so the selection is
    ''' made whatever state the form left the box in.
    ''' </summary>
    Private Shared Sub Choose(ByVal Box As ComboBox)
        Box.Enabled = True
        Box.SelectedIndex = 1
    End Sub

    <Fact>
    Public Sub TheCombosListTheStoreAndComboBox4ShowsTheDetails()
        WithCertificate(Sub()
                            Using Window As New MenuPage()
                                ShowOn(Window, "D", Window.TabPage5)
                                For Each Box As ComboBox In {Window.CMBNew_DigiSign, Window.CmbPendingDigiSign, Window.ddlZeroR_Digisign}
                                    ' Each of the three signing combos must hold exactly two
                                    ' entries, the placeholder and the test certificate's name, in
                                    ' that order.
                                    Assert.Equal({"Select", "Test Dealer Signature"}, Box.Items.Cast(Of ListItem)().Select(Function(Item) Item.Text))
                                    ' The item's Value joins serial number and thumbprint with a
                                    ' comma, for example "01AB,3F9C…", and the test rebuilds that
                                    ' string from Dealer itself.
                                    Assert.Equal(Dealer.SerialNumber & "," & Dealer.Thumbprint, CType(Box.Items(1), ListItem).Value)
                                Next
                                ' The details combo is not reachable as a public member, so it is
                                ' read from the window's non-public instance field through
                                ' reflection.
                                Dim Details As ComboBox = CType(GetType(MenuPage).GetField("_ComboBox4", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(Window), ComboBox)
                                ' Selecting the certificate is expected to fill the detail labels
                                ' at once, without any further click.
                                Details.SelectedIndex = 1
                                Assert.Equal("Test Dealer Signature", Window.Label39.Text)
                                Assert.Equal("Test Dealer Signature", Window.Label42.Text)
                                ' Both dates are compared through the default ToString(), so the
                                ' labels must use the current culture's general date format.
                                Assert.Equal(Dealer.NotBefore.ToString(), Window.Label44.Text)
                                Assert.Equal(Dealer.NotAfter.ToString(), Window.Label48.Text)
                                Assert.Equal(Dealer.Thumbprint, Window.Label49.Text)
                            End Using
                        End Sub)
    End Sub

    <Fact>
    Public Sub WithoutCertificatesTheCombosHoldSelectAndTheChecksAnswer()
        OnUi(Sub()
                 Using Window As New MenuPage()
                     ShowOn(Window, "D", Window.TabPage5)
                     Assert.Equal({"Select"}, Window.CMBNew_DigiSign.Items.Cast(Of ListItem)().Select(Function(Item) Item.Text))
                     ' With only the placeholder to choose, registering must stop with exactly one
                     ' message box; Answering closes it and returns its text.
                     Assert.Equal({"Please Select Digital Certificate"}, Answering(Sub() Click(Window, "btn_registerdc_Click")))
                     ' The check box is ticked and an existing folder is given, so the upload is
                     ' refused only for the missing certificate.
                     Window.CheckBox1.Checked = True
                     Window.txtXml.Text = Path.GetTempPath()
                     Assert.Equal({"Please Select Digital Certificate"}, Answering(Sub() Click(Window, "btnUpload_Click")))
                 End Using
             End Sub)
    End Sub

    <Fact>
    Public Sub RegistrationReachesThePortalAndSignedUploadsCarryTheThumbprint()
        ' The portal server is started, and the program's settings pointed at it, before the
        ' window exists. The folder returned is where the server writes registrations and receipts
        ' that the assertions read below.
        Dim Store As String = PortalStore()
        WithCertificate(Sub()
                            Using Window As New MenuPage()
                                ShowOn(Window, "D", Window.TabPage2)
                                ' Not registered yet: the portal refuses the signed upload.
                                Window.txtXml.Text = CheckedSample(Window)
                                Window.CheckBox1.Checked = True
                                Choose(Window.CMBNew_DigiSign)
                                Window.txtPwd.Text = "dealer123"
                                Click(Window, "btnUpload_Click")
                                ' Before registration the upload fails and shows its reason in
                                ' lblRcptMsg, naming the thumbprint and the sample's TIN and
                                ' ending with a newline.
                                Assert.Equal("Digital Signature " & Dealer.Thumbprint & " is not registered for TIN 09876543210." & vbNewLine, Window.lblRcptMsg.Text)

                                Window.TabControl1.SelectedTab = Window.TabPage5
                                ' The same reflection read as in the first test, taken again here
                                ' because this window is a new instance.
                                Dim Details As ComboBox = CType(GetType(MenuPage).GetField("_ComboBox4", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(Window), ComboBox)
                                Details.SelectedIndex = 1
                                Window.txt_tindr.Text = "09876543210"
                                Window.txtDCPwd.Text = "wrong"
                                ' A wrong certificate password yields a single "Invalid Password."
                                ' box and no registration.
                                Assert.Equal({"Invalid Password."}, Answering(Sub() Click(Window, "btn_registerdc_Click")))
                                Window.txtDCPwd.Text = "dealer123"
                                Assert.Equal({"Digital Signature of Test Dealer Signature registered for TIN 09876543210."}, Answering(Sub() Click(Window, "btn_registerdc_Click")))
                                Dim Registered As New DataTable
                                ' The server keeps one XML file per registration under
                                ' certificates/<TIN>/<thumbprint>.xml, which DataTable.ReadXml
                                ' loads with the schema the file carries.
                                Registered.ReadXml(Path.Combine(Store, "certificates", "09876543210", Dealer.Thumbprint & ".xml"))
                                Assert.Equal(Dealer.SerialNumber, Registered.Rows(0)("SerialNo"))
                                ' ValidTo is stored as month/day/year without leading zeros; a
                                ' certificate ending on 5 March 2030 would give "3/5/2030".
                                Assert.Equal(Dealer.NotAfter.Month & "/" & Dealer.NotAfter.Day & "/" & Dealer.NotAfter.Year, Registered.Rows(0)("ValidTo"))

                                ' Registered: each signed job's files carry the thumbprint.
                                Window.TabControl1.SelectedTab = Window.TabPage2
                                ' The same upload as before now succeeds, and lblRcpt holds the
                                ' receipt number the portal issued.
                                Click(Window, "btnUpload_Click")
                                Dim Issued As String = Window.lblRcpt.Text
                                Window.TabControl1.SelectedTab = Window.TabPage3
                                ' DoEvents lets the tab switch finish before the pending-upload
                                ' fields are filled.
                                Application.DoEvents()
                                Window.txtXMLFold.Text = Window.txtXml.Text
                                Window.txtUPwd.Text = "dealer123"
                                ' The pending upload files against the receipt just issued,
                                ' reusing the same XML folder.
                                Window.txtURcpt.Text = Issued
                                Window.CheckBox2.Checked = True
                                Choose(Window.CmbPendingDigiSign)
                                Click(Window, "Button4_Click")
                                Window.TabControl1.SelectedTab = Window.TabPage4
                                Window.txtTIN.Text = "09876543210"
                                Window.txtZeroPwd.Text = "dealer123"
                                Window.Chk_ZeroR_DigiSign.Checked = True
                                Choose(Window.ddlZeroR_Digisign)
                                Click(Window, "Button2_Click")
                                ' The nil-return receipt number is taken as the text after the
                                ' last colon in the message box text.
                                Dim NilReceipt As String = Window.txt_msgzr.Text.Split(":"c).Last()
                                ' Every sheet file stored under either receipt must name the
                                ' signing certificate's thumbprint in its root element's signedBy
                                ' attribute.
                                For Each Sheet As String In Directory.GetFiles(Path.Combine(Store, "receipts", Issued, "sheets")).Concat(Directory.GetFiles(Path.Combine(Store, "receipts", NilReceipt, "sheets")))
                                    Dim Filed As New Xml.XmlDocument
                                    Filed.Load(Sheet)
                                    Assert.Equal(Dealer.Thumbprint, Filed.DocumentElement.GetAttribute("signedBy"))
                                Next
                                ' The total file count keeps the loop above from passing on empty
                                ' folders; both receipts together must hold seven sheets.
                                Assert.Equal(7, Directory.GetFiles(Path.Combine(Store, "receipts", Issued, "sheets")).Length + Directory.GetFiles(Path.Combine(Store, "receipts", NilReceipt, "sheets")).Length)
                            End Using
                        End Sub)
    End Sub
End Class
