Imports System.Collections.Concurrent
Imports System.Reflection
Imports System.Threading

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' What the tests share: one thread for every window (Mono's Windows Forms keeps to one), fresh
''' copies of the workbooks, handlers run as a click runs them, and message boxes answered.
''' </summary>
Friend Module Helpers
    Private ReadOnly Work As New BlockingCollection(Of Action)
    Private UiThread As Thread
    ''' <summary>
    ''' The tests keep their certificates in a store of their own (Mono's lies under the
    ''' configuration folder), so the user's certificates neither meet them nor are touched.
    ''' </summary>
    Private ReadOnly OwnStore As Boolean = SetOwnStore()

    Private Function SetOwnStore() As Boolean
        Environment.SetEnvironmentVariable("XDG_CONFIG_HOME", Path.Combine(Path.GetTempPath(), "formcst-config-" & Guid.NewGuid().ToString("N")))
        Return True
    End Function

    ''' <summary>
    ''' Runs Action on the windows' thread and rethrows what it throws.
    ''' </summary>
    Friend Sub OnUi(ByVal Action As Action)
        SyncLock Work
            If UiThread Is Nothing Then
                UiThread = New Thread(Sub()
                                          For Each Item As Action In Work.GetConsumingEnumerable()
                                              Item()
                                          Next
                                      End Sub) With {.IsBackground = True}
                UiThread.SetApartmentState(ApartmentState.STA)
                UiThread.Start()
            End If
        End SyncLock
        Dim Failure As Exception = Nothing
        Using Done As New ManualResetEventSlim
            Work.Add(Sub()
                         Try
                             Action()
                         Catch ex As Exception
                             Failure = ex
                         Finally
                             Done.Set()
                         End Try
                     End Sub)
            Done.Wait()
        End Using
        If Failure IsNot Nothing Then Throw New Exception(Failure.Message, Failure)
    End Sub

    Friend ReadOnly RepoRoot As String = FindRoot()

    Private Function FindRoot() As String
        Dim Folder As String = AppDomain.CurrentDomain.BaseDirectory
        Do Until File.Exists(Path.Combine(Folder, "stubs", "FormCST.xls"))
            Folder = Path.GetDirectoryName(Folder.TrimEnd("/"c))
        Loop
        Return Folder
    End Function

    ''' <summary>
    ''' Copies a workbook ("good" is the sample in stubs/, the others are under data/) into a
    ''' folder of its own and returns the copy's path.
    ''' </summary>
    Friend Function Workbook(Optional ByVal Kind As String = "good") As String
        Dim Folder As String = Path.Combine(Path.GetTempPath(), "formcst-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(Folder)
        Dim Source As String = If(Kind = "good", Path.Combine(RepoRoot, "stubs", "FormCST.xls"), Directory.GetFiles(Path.Combine(RepoRoot, "tests", "ReturnFormCST.Tests", "data", Kind)).Single())
        File.Copy(Source, Path.Combine(Folder, Path.GetFileName(Source)))
        Return Path.Combine(Folder, Path.GetFileName(Source))
    End Function

    ''' <summary>
    ''' Runs a handler of the window as a click on its control runs it.
    ''' </summary>
    Friend Sub Click(ByVal Form As Object, ByVal Handler As String)
        Form.GetType().GetMethod(Handler, BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.Instance).Invoke(Form, New Object() {Form, Nothing})
    End Sub

    ''' <summary>
    ''' Runs Action and closes every message box it shows; returns their texts in order.
    ''' </summary>
    Friend Function Answering(ByVal Action As Action) As List(Of String)
        Dim Texts As New List(Of String)
        Using Closer As New Windows.Forms.Timer With {.Interval = 50}
            AddHandler Closer.Tick, Sub()
                                        For Each Open As Form In Application.OpenForms.Cast(Of Form)().ToList()
                                            Dim Text As FieldInfo = Open.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
                                            If Text IsNot Nothing Then
                                                Texts.Add(CStr(Text.GetValue(Open)))
                                                Open.Close()
                                            End If
                                        Next
                                    End Sub
            Closer.Start()
            Action()
        End Using
        Return Texts
    End Function

    Private Server As Global.Portal.PortalServer
    Private Store As String

    ''' <summary>
    ''' Starts the portal stand-in once, on its own port with an empty store, and points the
    ''' program's settings at it. Returns the store folder.
    ''' </summary>
    Friend Function PortalStore() As String
        If Server Is Nothing Then
            Store = Path.Combine(Path.GetTempPath(), "portal-" & Guid.NewGuid().ToString("N"))
            Server = New Global.Portal.PortalServer("http://127.0.0.1:8090/", Path.Combine(RepoRoot, "stubs", "portal", "portal-data.xml"), Store)
            Server.Start()
            Global.ReturnFormCST.My.MySettings.Default("ReturnFormCST_FileUpload_UploadXmlFile") = "http://127.0.0.1:8090/UploadXmlFile.asmx"
            Global.ReturnFormCST.My.MySettings.Default("InternetCheckUrl") = "http://127.0.0.1:8090/"
        End If
        Return Store
    End Function

    ''' <summary>
    ''' The sheets the portal stand-in keeps under a receipt.
    ''' </summary>
    Friend Function StoredSheets(ByVal Receipt As String) As String()
        Return Directory.GetFiles(Path.Combine(PortalStore(), "receipts", Receipt, "sheets")).Select(Function(F) Path.GetFileNameWithoutExtension(F)).OrderBy(Function(F) F).ToArray()
    End Function

    ''' <summary>
    ''' Checks every sheet of a fresh copy of the sample on Window and returns its XML folder.
    ''' </summary>
    Friend Function CheckedSample(ByVal Window As Global.ReturnFormCST.MenuPage) As String
        Window.OpenFileDialog1.FileName = Workbook()
        For Each Link As String In {"lnkMainform", "lnkVatNonVat", "lnkTaxDtlS", "lnkAnxA", "lnkAnxB", "lnkListOfISales"}
            Click(Window, Link & "_LinkClicked")
        Next
        Return Path.Combine(Path.GetDirectoryName(Window.OpenFileDialog1.FileName), "XML")
    End Function

    ''' <summary>
    ''' Shows the window as the role code leaves it, on the given tab.
    ''' </summary>
    Friend Sub ShowOn(ByVal Window As Global.ReturnFormCST.MenuPage, ByVal Role As String, ByVal Page As TabPage)
        Window.SetUserType(Role)
        Window.Show()
        Window.TabControl1.SelectedTab = Page
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Runs Action and answers the file or folder dialog it opens with OK, typing FileName into a
    ''' file dialog first.
    ''' </summary>
    Friend Sub Confirming(ByVal Action As Action, Optional ByVal FileName As String = Nothing)
        Using Answer As New Windows.Forms.Timer With {.Interval = 100}
            AddHandler Answer.Tick, Sub()
                                        For Each Dialog As Form In Application.OpenForms.Cast(Of Form)().Where(Function(Open) Open.GetType().Name = "DialogForm").ToList()
                                            Answer.Stop()
                                            Dim Name As ComboBox = Dialog.Controls.OfType(Of ComboBox)().FirstOrDefault(Function(Box) Box.DropDownStyle = ComboBoxStyle.DropDown)
                                            If Name IsNot Nothing Then Name.Text = FileName
                                            Dialog.Controls.OfType(Of Button)().First(Function(Pressed) Pressed.Text = "OK" OrElse Pressed.Text = "Open").PerformClick()
                                        Next
                                    End Sub
            Answer.Start()
            Action()
        End Using
    End Sub

    ''' <summary>
    ''' Fills the facilitation centre's receipt form for the sample's dealer, monthly for December,
    ''' clicks Button5 and returns the message boxes it showed.
    ''' </summary>
    Friend Function AskFcReceipt(ByVal Window As Global.ReturnFormCST.MenuPage, ByVal Password As String, Optional ByVal Pan As String = "ABCDE1234F") As List(Of String)
        Window.txtFCRC_FcUserId.Text = "FC001"
        Window.txtFCRC_FcPwd.Text = Password
        Window.txtFCRC_Tinno.Text = "09876543210"
        Window.txtFCRC_challanamt.Text = "400"
        Window.txtFCRC_Panno.Text = Pan
        Window.FCRC_RBMonth.Checked = True
        Window.FC_ComboMonth.SelectedItem = "December"
        If Window.txtFCRC_ExpectedNoRec.Enabled Then Window.txtFCRC_ExpectedNoRec.Text = "6"
        Return Answering(Sub() Click(Window, "Button5_Click_1"))
    End Function
End Module
