' Stand-in for the tax department's e-return web service, which can't be had here. It answers the
' SOAP operations the program calls (document/literal, namespace http://tempuri.org/) and a plain
' GET with 200. Dealers, service centres' receipts and facilitation centre users come from
' portal-data.xml; receipts, uploaded XML files and registered certificates are kept as files
' under the store folder.
'
'   mono Portal.exe [prefix] [data file] [store folder]
'   defaults: http://127.0.0.1:8089/  portal-data.xml beside the program  ./portal-store
Imports System.Net
Imports System.Security.Cryptography
Imports System.Text
Imports System.Xml.Serialization

Module Program
    Sub Main(ByVal Args As String())
        Dim Prefix As String = If(Args.Length > 0, Args(0), "http://127.0.0.1:8089/")
        Dim DataFile As String = If(Args.Length > 1, Args(1), Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "portal-data.xml"))
        Dim Store As String = If(Args.Length > 2, Args(2), "portal-store")
        Dim Server As New PortalServer(Prefix, DataFile, Store)
        Server.Start()
        Console.WriteLine("Portal stand-in listening on " & Prefix & ", store " & Path.GetFullPath(Store))
        Threading.Thread.Sleep(Threading.Timeout.Infinite)
    End Sub
End Module

Public Class PortalServer
    Private Const SoapNs As String = "http://schemas.xmlsoap.org/soap/envelope/"
    Private Const ServiceNs As String = "http://tempuri.org/"
    Private ReadOnly Listener As New HttpListener
    Private ReadOnly Accounts As New XmlDocument
    Private ReadOnly StoreFolder As String
    Private ReadOnly Issue As New Object

    Public Sub New(ByVal Prefix As String, ByVal DataFile As String, ByVal StoreFolder As String)
        Listener.Prefixes.Add(Prefix)
        Accounts.Load(DataFile)
        Me.StoreFolder = StoreFolder
        Directory.CreateDirectory(Path.Combine(StoreFolder, "receipts"))
    End Sub

    Public Sub Start()
        Listener.Start()
        Dim Loop_ As New Threading.Thread(AddressOf Serve) With {.IsBackground = True}
        Loop_.Start()
    End Sub

    Public Sub [Stop]()
        Listener.Close()
    End Sub

    Private Sub Serve()
        Do While Listener.IsListening
            Dim Context As HttpListenerContext
            Try
                Context = Listener.GetContext()
            Catch ex As Exception
                Exit Do
            End Try
            Try
                If Context.Request.HttpMethod = "POST" Then
                    Answer(Context)
                Else
                    Reply(Context, 200, "text/plain", "OK")
                End If
            Catch ex As Exception
                Reply(Context, 500, "text/xml; charset=utf-8", "<?xml version=""1.0"" encoding=""utf-8""?><soap:Envelope xmlns:soap=""" & SoapNs & """><soap:Body><soap:Fault><faultcode>soap:Server</faultcode><faultstring>" & Escape(ex.Message) & "</faultstring></soap:Fault></soap:Body></soap:Envelope>")
            End Try
        Loop
    End Sub

    Private Shared Function Escape(ByVal Text As String) As String
        Return System.Security.SecurityElement.Escape(Text)
    End Function

    Private Shared Sub Reply(ByVal Context As HttpListenerContext, ByVal Status As Integer, ByVal ContentType As String, ByVal Body As String)
        Dim Bytes As Byte() = Encoding.UTF8.GetBytes(Body)
        Context.Response.StatusCode = Status
        Context.Response.ContentType = ContentType
        Context.Response.ContentLength64 = Bytes.Length
        Context.Response.OutputStream.Write(Bytes, 0, Bytes.Length)
        Context.Response.Close()
    End Sub

    ''' <summary>
    ''' Reads the operation and its parameters from the SOAP body and writes the operation's result
    ''' as OperationResult inside OperationResponse.
    ''' </summary>
    Private Sub Answer(ByVal Context As HttpListenerContext)
        Dim Request As New XmlDocument
        Request.Load(Context.Request.InputStream)
        Dim Operation As XmlElement = Request.GetElementsByTagName("Body", SoapNs)(0).ChildNodes.OfType(Of XmlElement)().First()
        Dim Params As New Dictionary(Of String, XmlElement)
        For Each Param As XmlElement In Operation.ChildNodes.OfType(Of XmlElement)()
            Params(Param.LocalName) = Param
        Next
        Dim Result As Object
        SyncLock Issue
            Result = Dispatch(Operation.LocalName, New Parameters(Params))
        End SyncLock

        Dim Output As New StringBuilder
        Using Writer As XmlWriter = XmlWriter.Create(Output, New XmlWriterSettings With {.OmitXmlDeclaration = True})
            Writer.WriteStartElement("soap", "Envelope", SoapNs)
            Writer.WriteStartElement("soap", "Body", SoapNs)
            Writer.WriteStartElement(Operation.LocalName & "Response", ServiceNs)
            Writer.WriteStartElement(Operation.LocalName & "Result", ServiceNs)
            If TypeOf Result Is DataSet Then
                CType(Result, IXmlSerializable).WriteXml(Writer)
            ElseIf TypeOf Result Is Boolean Then
                Writer.WriteString(If(CBool(Result), "true", "false"))
            Else
                Writer.WriteString(CStr(Result))
            End If
            Writer.WriteEndDocument()
        End Using
        Reply(Context, 200, "text/xml; charset=utf-8", "<?xml version=""1.0"" encoding=""utf-8""?>" & Output.ToString())
    End Sub

    Private Class Parameters
        Private ReadOnly Values As Dictionary(Of String, XmlElement)

        Public Sub New(ByVal Values As Dictionary(Of String, XmlElement))
            Me.Values = Values
        End Sub

        ''' <summary>
        ''' A parameter that was not sent (a Nothing on the caller's side) reads as "".
        ''' </summary>
        Default Public ReadOnly Property Item(ByVal Name As String) As String
            Get
                Return If(Values.ContainsKey(Name), Values(Name).InnerText, "")
            End Get
        End Property

        Public Function Flag(ByVal Name As String) As Boolean
            Return Item(Name) = "true"
        End Function

        Public Function Document(ByVal Name As String) As XmlElement
            Return Values(Name).ChildNodes.OfType(Of XmlElement)().First()
        End Function
    End Class

    Private Function Dispatch(ByVal Operation As String, ByVal P As Parameters) As Object
        Select Case Operation
            Case "New_UploadEReturnFile", "ZeroReturnReceiptNo"
                Dim Sheet As XmlElement = P.Document("xmlDoc")
                Dim Tin As String = RecordTin(Sheet)
                Dim Refusal As String = CheckDealer(Tin, P("CheckSum"), P("RandomNo"))
                If Refusal = "" Then Refusal = CheckSignature(Tin, P)
                If Refusal <> "" Then Return Refusal
                Dim Receipt As String = NewReceipt(If(Operation = "ZeroReturnReceiptNo", "NilReturn", "Dealer"), Tin, New Dictionary(Of String, String) From {{"PanNo", P("PanNo")}, {"ToolVersion", P("ToolVersion")}})
                StoreSheet(Receipt, P("ColumnName"), Sheet, P)
                Return Receipt

            Case "New_UploadRemXmlFile"
                Dim Sheet As XmlElement = P.Document("xmlDoc")
                Dim Tin As String = RecordTin(Sheet)
                Dim Info As DataRow = ReceiptInfo(P("ReceiptNo"))
                If Info Is Nothing Then Return "Invalid Receipt Number."
                If Info("TinNo") <> Tin Then Return "TIN in " & P("ColumnName") & " does not match the receipt."
                Dim Refusal As String
                If P("CheckSum") = "-" Then
                    ' No checksum: only a service centre's receipt that the tool has just verified.
                    Refusal = If(P.Flag("IsValid") AndAlso Info("Kind") = "CSC", "", "Checksum not sent.")
                Else
                    Refusal = CheckDealer(Tin, P("CheckSum"), P("RandomNo"))
                End If
                If Refusal = "" Then Refusal = CheckSignature(Tin, P)
                If Refusal <> "" Then Return Refusal
                StoreSheet(P("ReceiptNo"), P("ColumnName"), Sheet, P)
                Return "Success"

            Case "ifCSCReceiptExist"
                Return CscReceipt(P("ReceiptNo"), P("VLEID"), P("ReferenceNo")) IsNot Nothing

            Case "ifFCReceiptExist"
                Dim Info As DataRow = FcReceipt(P)
                If Info Is Nothing Then Return "Invalid Receipt Number."
                Return Info("ReceiptNo")

            Case "FC_New_UploadRemXmlFile"
                Dim Sheet As XmlElement = P.Document("xmlDoc")
                Dim Info As DataRow = FcReceipt(P)
                If Info Is Nothing Then Return "Invalid Receipt Number."
                If Info("TinNo") <> RecordTin(Sheet) Then Return "TIN in " & P("ColumnName") & " does not match the receipt."
                If Not CheckFcUser(P("FCUserId"), P("CheckSum"), P("RandomNo"), True) Then Return "Invalid FC User ID or Password."
                StoreSheet(P("ReceiptNo"), P("ColumnName"), Sheet, P)
                Return "Success"

            Case "RegDigitalSign"
                Dim Refusal As String = CheckDealer(P("TinNo"), P("CheckSum"), P("RandomNo"))
                If Refusal <> "" Then Return Refusal
                Dim Certificate As New RecordTable("Certificate", "TinNo", "CertName", "ThumbPrint", "Issuer", "SerialNo", "ValidFrom", "ValidTo", "HashAlgorithm")
                Certificate.Add(P)
                Directory.CreateDirectory(Path.Combine(StoreFolder, "certificates", P("TinNo")))
                Certificate.Table.WriteXml(Path.Combine(StoreFolder, "certificates", P("TinNo"), P("ThumbPrint") & ".xml"), XmlWriteMode.WriteSchema)
                Return "Digital Signature of " & P("CertName") & " registered for TIN " & P("TinNo") & "."

            Case "FC_GetReceiptNumber"
                If Not CheckFcUser(P("FCUserId"), P("CheckSum"), P("RandomNo"), False) Then Return "Invalid FC User ID or Password."
                If Dealer(P("TinNo")) Is Nothing Then Return "Invalid TIN Number."
                Dim Fields As New Dictionary(Of String, String)
                For Each Name As String In {"FCUserId", "AssessmentYear", "ReturnType", "Month", "Quarter", "NoOfChallans", "ChallanAmount", "PanNo", "ChallanDate", "FormType", "ExpectedRecords", "Digitised"}
                    Fields(Name) = P(Name)
                Next
                Fields("NilReturn") = "N"
                Return NewReceipt("FC", P("TinNo"), Fields)

            Case "FC_ZeroReturn"
                If Not CheckFcUser(P("FCUserId"), P("CheckSum"), P("RandomNo"), False) Then Return "Invalid FC User ID or Password."
                Dim Info As DataRow = FcReceipt(P)
                If Info Is Nothing Then Return "Invalid Receipt Number."
                Info("NilReturn") = "Y"
                Info.Table.WriteXml(Path.Combine(ReceiptFolder(P("ReceiptNo")), "receipt.xml"), XmlWriteMode.WriteSchema)
                Return "Success"

            Case "FC_TemporaryReceiptReport", "FC_AcknowledgementReport"
                Dim Report As New DataSet
                Dim Info As DataRow = FcReceipt(P)
                Dim Refusal As String = ""
                If Not CheckFcUser(P("FCUserId"), P("CheckSum"), P("RandomNo"), False) Then
                    Refusal = "Invalid FC User ID or Password."
                ElseIf Info Is Nothing Then
                    Refusal = "Invalid Receipt Number."
                End If
                If Refusal <> "" Then
                    Report.Tables.Add("Error").Columns.Add("Message")
                    Report.Tables("Error").Rows.Add(Refusal)
                ElseIf Operation = "FC_TemporaryReceiptReport" Then
                    Report.Tables.Add(Info.Table.Copy())
                Else
                    Dim Files As New RecordTable("Data", "ReceiptNo", "TinNo", "Sheet", "Records", "UploadedOn", "DigitallySigned")
                    For Each Uploaded As String In Directory.GetFiles(Path.Combine(ReceiptFolder(P("ReceiptNo")), "sheets"), "*.xml").OrderBy(Function(F) F)
                        Dim Sheet As New XmlDocument
                        Sheet.Load(Uploaded)
                        Files.Table.Rows.Add(P("ReceiptNo"), Info("TinNo"), Path.GetFileNameWithoutExtension(Uploaded), Sheet.GetElementsByTagName("Record").Count, File.GetLastWriteTime(Uploaded).ToString("dd/MM/yyyy HH:mm"), Sheet.DocumentElement.GetAttribute("signedBy"))
                    Next
                    Report.Tables.Add(Files.Table)
                End If
                Return Report
        End Select
        Throw New InvalidOperationException("Unknown operation " & Operation)
    End Function

    ''' <summary>
    ''' A one-row-a-record table of text columns, the form in which the store keeps its records.
    ''' </summary>
    Private Class RecordTable
        Public ReadOnly Table As DataTable

        Public Sub New(ByVal Name As String, ByVal ParamArray Columns As String())
            Table = New DataTable(Name)
            For Each Column As String In Columns
                Table.Columns.Add(Column)
            Next
        End Sub

        Public Sub Add(ByVal P As Parameters)
            Table.Rows.Add(Table.Columns.Cast(Of DataColumn)().Select(Function(C) CObj(P(C.ColumnName))).ToArray())
        End Sub
    End Class

    Private Shared Function Md5Hex(ByVal Text As String) As String
        Using Hash As MD5 = MD5.Create()
            Return BitConverter.ToString(Hash.ComputeHash(Encoding.Default.GetBytes(Text))).Replace("-", "")
        End Using
    End Function

    ''' <summary>
    ''' The checksum the tool sends: UCase(MD5(LCase(MD5(First &amp; Second)) &amp; RandomNo)).
    ''' </summary>
    Private Shared Function Matches(ByVal CheckSum As String, ByVal First As String, ByVal Second As String, ByVal RandomNo As String) As Boolean
        Return CheckSum = UCase(Md5Hex(LCase(Md5Hex(First & Second)) & RandomNo))
    End Function

    Private Function Dealer(ByVal Tin As String) As XmlElement
        Return Accounts.DocumentElement.ChildNodes.OfType(Of XmlElement)().FirstOrDefault(Function(E) E.Name = "dealer" AndAlso E.GetAttribute("tin") = Tin)
    End Function

    ''' <summary>
    ''' A dealer's checksum is built from the password followed by the TIN.
    ''' </summary>
    Private Function CheckDealer(ByVal Tin As String, ByVal CheckSum As String, ByVal RandomNo As String) As String
        Dim Account As XmlElement = Dealer(Tin)
        If Account Is Nothing Then Return "Invalid TIN Number."
        If Not Matches(CheckSum, Account.GetAttribute("password"), Tin, RandomNo) Then Return "Invalid Password."
        Return ""
    End Function

    ''' <summary>
    ''' The upload builds its checksum from user id then password; the receipt, nil return and report
    ''' calls from password then user id.
    ''' </summary>
    Private Function CheckFcUser(ByVal UserId As String, ByVal CheckSum As String, ByVal RandomNo As String, ByVal UserIdFirst As Boolean) As Boolean
        Dim Account As XmlElement = Accounts.DocumentElement.ChildNodes.OfType(Of XmlElement)().FirstOrDefault(Function(E) E.Name = "fcUser" AndAlso E.GetAttribute("id") = UserId)
        If Account Is Nothing Then Return False
        Dim Password As String = Account.GetAttribute("password")
        Return If(UserIdFirst, Matches(CheckSum, UserId, Password, RandomNo), Matches(CheckSum, Password, UserId, RandomNo))
    End Function

    ''' <summary>
    ''' A signed upload names a certificate that must have been registered for the TIN.
    ''' </summary>
    Private Function CheckSignature(ByVal Tin As String, ByVal P As Parameters) As String
        If Not P.Flag("IsDigitallySigned") Then Return ""
        If File.Exists(Path.Combine(StoreFolder, "certificates", Tin, P("ThumbPrint") & ".xml")) Then Return ""
        Return "Digital Signature " & P("ThumbPrint") & " is not registered for TIN " & Tin & "."
    End Function

    Private Function CscReceipt(ByVal Receipt As String, ByVal VleId As String, ByVal ReferenceNo As String) As XmlElement
        Return Accounts.DocumentElement.ChildNodes.OfType(Of XmlElement)().FirstOrDefault(Function(E) E.Name = "cscReceipt" AndAlso E.GetAttribute("receipt") = Receipt AndAlso (VleId Is Nothing OrElse (E.GetAttribute("vleId") = VleId AndAlso E.GetAttribute("referenceNo") = ReferenceNo)))
    End Function

    ''' <summary>
    ''' The record of a receipt that the facilitation centre user named in P issued; Nothing else.
    ''' </summary>
    Private Function FcReceipt(ByVal P As Parameters) As DataRow
        Dim Info As DataRow = ReceiptInfo(P("ReceiptNo"))
        If Info Is Nothing OrElse Info("Kind") <> "FC" OrElse Info("FCUserId") <> P("FCUserId") Then Return Nothing
        Return Info
    End Function

    Private Shared Function RecordTin(ByVal Sheet As XmlElement) As String
        Return Sheet.GetElementsByTagName("Record")(0).ChildNodes(0).InnerText.Trim()
    End Function

    Private Function ReceiptFolder(ByVal Receipt As String) As String
        Return Path.Combine(StoreFolder, "receipts", Receipt)
    End Function

    ''' <summary>
    ''' The stored record of a receipt; a service centre's receipt from the data file gets one on
    ''' first use. Nothing for an unknown receipt.
    ''' </summary>
    Private Function ReceiptInfo(ByVal Receipt As String) As DataRow
        Dim InfoFile As String = Path.Combine(ReceiptFolder(Receipt), "receipt.xml")
        If Receipt <> "" AndAlso Not File.Exists(InfoFile) Then
            Dim Csc As XmlElement = CscReceipt(Receipt, Nothing, Nothing)
            If Csc Is Nothing Then Return Nothing
            SaveReceipt(Receipt, "CSC", Csc.GetAttribute("tin"), New Dictionary(Of String, String) From {{"VLEID", Csc.GetAttribute("vleId")}, {"ReferenceNo", Csc.GetAttribute("referenceNo")}})
        End If
        If Not File.Exists(InfoFile) Then Return Nothing
        Dim Info As New DataTable
        Info.ReadXml(InfoFile)
        Return Info.Rows(0)
    End Function

    ''' <summary>
    ''' Receipt numbers are 14 digits: the date as yyyyMMdd and a running number of six digits.
    ''' </summary>
    Private Function NewReceipt(ByVal Kind As String, ByVal Tin As String, ByVal Fields As Dictionary(Of String, String)) As String
        Dim Prefix As String = Date.Now.ToString("yyyyMMdd")
        Dim Issued As Integer = Directory.GetDirectories(Path.Combine(StoreFolder, "receipts"), Prefix & "*").Length
        Dim Receipt As String = Prefix & (Issued + 1).ToString("000000")
        SaveReceipt(Receipt, Kind, Tin, Fields)
        Return Receipt
    End Function

    Private Sub SaveReceipt(ByVal Receipt As String, ByVal Kind As String, ByVal Tin As String, ByVal Fields As Dictionary(Of String, String))
        Dim Info As New DataTable("Data")
        Dim Values As New List(Of Object) From {Receipt, Kind, Tin, Date.Now.ToString("dd/MM/yyyy HH:mm")}
        For Each Column As String In {"ReceiptNo", "Kind", "TinNo", "IssuedOn"}
            Info.Columns.Add(Column)
        Next
        If Fields IsNot Nothing Then
            For Each Field As KeyValuePair(Of String, String) In Fields
                Info.Columns.Add(Field.Key)
                Values.Add(Field.Value)
            Next
        End If
        Info.Rows.Add(Values.ToArray())
        Directory.CreateDirectory(Path.Combine(ReceiptFolder(Receipt), "sheets"))
        Info.WriteXml(Path.Combine(ReceiptFolder(Receipt), "receipt.xml"), XmlWriteMode.WriteSchema)
    End Sub

    ''' <summary>
    ''' Keeps the uploaded sheet as sheets\ColumnName.xml under its receipt; a signed upload notes
    ''' the certificate's thumbprint on the root element.
    ''' </summary>
    Private Sub StoreSheet(ByVal Receipt As String, ByVal ColumnName As String, ByVal Sheet As XmlElement, ByVal P As Parameters)
        Dim Copy As New XmlDocument
        Copy.AppendChild(Copy.ImportNode(Sheet, True))
        If P.Flag("IsDigitallySigned") Then Copy.DocumentElement.SetAttribute("signedBy", P("ThumbPrint"))
        Copy.Save(Path.Combine(ReceiptFolder(Receipt), "sheets", ColumnName & ".xml"))
    End Sub
End Class
