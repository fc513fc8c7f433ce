Imports System.Web.Services
Imports System.Web.Services.Protocols

Namespace FileUpload

    ''' <summary>
    ''' Client of the tax department's e-return web service (SOAP, document/literal). The address
    ''' comes from My.Settings, so it can point at another server without a rebuild.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="UploadXmlFileSoap", [Namespace]:="http://tempuri.org/")>  _
    Partial Public Class UploadXmlFile
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol

        ''' <summary>
        ''' The address is read from settings once, here, so a later change to the setting does not
        ''' move a proxy that already exists; assigning Url on an instance redirects that instance
        ''' only.
        ''' </summary>
        Public Sub New()
            ' The base constructor runs first and sets the protocol's defaults, such as the
            ' 100-second Timeout, which every call below then waits under.
            MyBase.New()
            ' Every method in this class posts to this single address; only the SOAPAction and the
            ' wrapper element names differ per method, taken from each method's attribute.
            Me.Url = Global.ReturnFormCST.My.MySettings.Default.ReturnFormCST_FileUpload_UploadXmlFile
        End Sub

        ''' <summary>
        ''' Sends the main form's XML and returns a new receipt number, or the service's message.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/New_UploadEReturnFile", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function New_UploadEReturnFile(ByVal xmlDoc As System.Xml.XmlNode, ByVal RandomNo As String, ByVal CheckSum As String, ByVal ToolVersion As String, ByVal PanNo As String, ByVal TableName As String, ByVal ColumnName As String, ByVal IsDigitallySigned As Boolean, ByVal ThumbPrint As String, ByVal CN As String, ByVal SerialNo As String) As String
            ' Invoke looks up this method by the name given, reads its SoapDocumentMethod
            ' attribute, and writes the array's values into the request by position, so the array
            ' must list the arguments in exactly the signature's order. The call blocks the
            ' calling thread until the reply arrives or Timeout passes; an error reply raises
            ' SoapException and a network failure raises WebException, so no string comes back in
            ' those cases.
            Dim results() As Object = Me.Invoke("New_UploadEReturnFile", New Object() {xmlDoc, RandomNo, CheckSum, ToolVersion, PanNo, TableName, ColumnName, IsDigitallySigned, ThumbPrint, CN, SerialNo})
            ' Element 0 is the deserialized return value; if the reply carried none, CType gives
            ' Nothing, so callers comparing the text should allow for that.
            Return CType(results(0), String)
        End Function

        ''' <summary>
        ''' Files one more sheet's XML under an existing receipt; returns "Success" or the service's message.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/New_UploadRemXmlFile", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function New_UploadRemXmlFile(ByVal xmlDoc As System.Xml.XmlNode, ByVal ReceiptNo As String, ByVal TableName As String, ByVal ColumnName As String, ByVal ToolVersion As String, ByVal CheckSum As String, ByVal RandomNo As String, ByVal IsValid As Boolean, ByVal IsDigitallySigned As Boolean, ByVal ThumbPrint As String, ByVal CN As String, ByVal SerialNo As String) As String
            ' The twelve values follow the signature: ReceiptNo second, IsValid eighth and then
            ' IsDigitallySigned. Swapping two string entries here would still compile and would
            ' send each value under the other's element name.
            Dim results() As Object = Me.Invoke("New_UploadRemXmlFile", New Object() {xmlDoc, ReceiptNo, TableName, ColumnName, ToolVersion, CheckSum, RandomNo, IsValid, IsDigitallySigned, ThumbPrint, CN, SerialNo})
            ' Acceptance and refusal both arrive as ordinary strings, so only a comparison of this
            ' text, not an exception, tells the caller whether the sheet was filed.
            Return CType(results(0), String)
        End Function

        ''' <summary>
        ''' True when the receipt was issued to this service centre's VLE ID and reference number.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/ifCSCReceiptExist", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function ifCSCReceiptExist(ByVal ReceiptNo As String, ByVal VLEID As String, ByVal ReferenceNo As String) As Boolean
            ' Only the three strings are sent; the reply's single element is the Boolean answer.
            Dim results() As Object = Me.Invoke("ifCSCReceiptExist", New Object() {ReceiptNo, VLEID, ReferenceNo})
            ' CType unboxes element 0; should the reply hold no value, Visual Basic converts
            ' Nothing to False, which reads the same as a receipt that does not match.
            Return CType(results(0), Boolean)
        End Function

        ''' <summary>
        ''' Returns the 14-digit receipt number when the temporary receipt belongs to the FC user, else the service's message.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/ifFCReceiptExist", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function ifFCReceiptExist(ByVal ReceiptNo As String, ByVal FCUserId As String) As String
            ' The receipt number and the FC user ID go in this order, matching the signature.
            Dim results() As Object = Me.Invoke("ifFCReceiptExist", New Object() {ReceiptNo, FCUserId})
            ' A receipt number and a message are both plain strings, so the caller must tell them
            ' apart by their content, for example by checking for 14 digits.
            Return CType(results(0), String)
        End Function

        ''' <summary>
        ''' Files a sheet's XML under a facilitation centre's receipt; returns "Success" or the service's message.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/FC_New_UploadRemXmlFile", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function FC_New_UploadRemXmlFile(ByVal xmlDoc As System.Xml.XmlNode, ByVal FCUserId As String, ByVal ReceiptNo As String, ByVal TableName As String, ByVal ColumnName As String, ByVal ToolVersion As String, ByVal CheckSum As String, ByVal RandomNo As String, ByVal IsValid As Boolean, ByVal IsDigitallySigned As Boolean, ByVal ThumbPrint As String, ByVal CN As String, ByVal SerialNo As String) As String
            ' FCUserId sits second here, between xmlDoc and ReceiptNo, whereas
            ' New_UploadRemXmlFile puts ReceiptNo second; reusing one array layout for the other
            ' would shift every later argument by one place.
            Dim results() As Object = Me.Invoke("FC_New_UploadRemXmlFile", New Object() {xmlDoc, FCUserId, ReceiptNo, TableName, ColumnName, ToolVersion, CheckSum, RandomNo, IsValid, IsDigitallySigned, ThumbPrint, CN, SerialNo})
            ' As with the other sheet uploads, the outcome is carried only by the returned text.
            Return CType(results(0), String)
        End Function

        ''' <summary>
        ''' Files a nil return and returns its receipt number, or the service's message.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/ZeroReturnReceiptNo", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function ZeroReturnReceiptNo(ByVal xmlDoc As System.Xml.XmlNode, ByVal CheckSum As String, ByVal RandomNo As String, ByVal ColumnName As String, ByVal IsDigitallySigned As Boolean, ByVal ThumbPrint As String, ByVal CN As String, ByVal SerialNo As String) As String
            ' This array carries no ReceiptNo, TableName, ToolVersion or PanNo, unlike
            ' New_UploadEReturnFile, so the two calls cannot share an argument list.
            Dim results() As Object = Me.Invoke("ZeroReturnReceiptNo", New Object() {xmlDoc, CheckSum, RandomNo, ColumnName, IsDigitallySigned, ThumbPrint, CN, SerialNo})
            ' The returned string is either the nil return's receipt number or a message, told
            ' apart only by its content.
            Return CType(results(0), String)
        End Function

        ''' <summary>
        ''' Registers a dealer's digital certificate and returns the service's message.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/RegDigitalSign", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function RegDigitalSign(ByVal TinNo As String, ByVal CheckSum As String, ByVal RandomNo As String, ByVal CertName As String, ByVal ThumbPrint As String, ByVal Issuer As String, ByVal SerialNo As String, ByVal ValidFrom As String, ByVal ValidTo As String, ByVal Email As String, ByVal HashAlgorithm As String) As String
            ' All eleven values are strings, including ValidFrom and ValidTo, so the date format
            ' the service receives is whatever text the caller built, not a serialized DateTime.
            Dim results() As Object = Me.Invoke("RegDigitalSign", New Object() {TinNo, CheckSum, RandomNo, CertName, ThumbPrint, Issuer, SerialNo, ValidFrom, ValidTo, Email, HashAlgorithm})
            ' The result is a message string, and the caller decides from its text whether
            ' registration succeeded.
            Return CType(results(0), String)
        End Function

        ''' <summary>
        ''' Issues a facilitation centre's receipt number for a dealer's return, or returns the service's message.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/FC_GetReceiptNumber", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function FC_GetReceiptNumber(ByVal FCUserId As String, ByVal CheckSum As String, ByVal RandomNo As String, ByVal TableName As String, ByVal ToolVersion As String, ByVal TinNo As String, ByVal ReturnType As String, ByVal AssessmentYear As String, ByVal Month As String, ByVal Quarter As String, ByVal NoOfChallans As String, ByVal ChallanAmount As String, ByVal PanNo As String, ByVal ChallanDate As String, ByVal FormType As String, ByVal ExpectedRecords As String, ByVal Digitised As String) As String
            ' Seventeen values go in signature order, all as strings, including NoOfChallans,
            ' ChallanAmount and ExpectedRecords, so any numeric formatting is done by the caller
            ' before this call.
            Dim results() As Object = Me.Invoke("FC_GetReceiptNumber", New Object() {FCUserId, CheckSum, RandomNo, TableName, ToolVersion, TinNo, ReturnType, AssessmentYear, Month, Quarter, NoOfChallans, ChallanAmount, PanNo, ChallanDate, FormType, ExpectedRecords, Digitised})
            ' The returned string is either the issued receipt number or a message, and the caller
            ' must distinguish them by their text.
            Return CType(results(0), String)
        End Function

        ''' <summary>
        ''' Files a nil return under a facilitation centre's receipt.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/FC_ZeroReturn", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function FC_ZeroReturn(ByVal FCUserId As String, ByVal CheckSum As String, ByVal RandomNo As String, ByVal ReceiptNo As String, ByVal ColumnName As String, ByVal TinNo As String, ByVal AssessmentYear As String, ByVal ReturnType As String, ByVal Month As String, ByVal Quarter As String, ByVal TurnOver As String, ByVal TaxPayable As String) As String
            ' TurnOver and TaxPayable are also sent as text; ReceiptNo comes fourth, after
            ' FCUserId, CheckSum and RandomNo.
            Dim results() As Object = Me.Invoke("FC_ZeroReturn", New Object() {FCUserId, CheckSum, RandomNo, ReceiptNo, ColumnName, TinNo, AssessmentYear, ReturnType, Month, Quarter, TurnOver, TaxPayable})
            ' The outcome is reported only through this returned string.
            Return CType(results(0), String)
        End Function

        ''' <summary>
        ''' Returns the receipt's details in a table "Data", or a table "Error" with the message.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/FC_TemporaryReceiptReport", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function FC_TemporaryReceiptReport(ByVal ReceiptNo As String, ByVal FCUserId As String, ByVal CheckSum As String, ByVal RandomNo As String) As System.Data.DataSet
            ' The same four identifying values are sent as for the acknowledgement report below,
            ' minus FormType, and in the same order.
            Dim results() As Object = Me.Invoke("FC_TemporaryReceiptReport", New Object() {ReceiptNo, FCUserId, CheckSum, RandomNo})
            ' CType throws InvalidCastException if element 0 is not a DataSet; otherwise callers
            ' should check which table is present, for example with Tables.Contains("Error"),
            ' before reading rows.
            Return CType(results(0), System.Data.DataSet)
        End Function

        ''' <summary>
        ''' Returns the files stored under the receipt in a table "Data", or a table "Error" with the message.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/FC_AcknowledgementReport", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function FC_AcknowledgementReport(ByVal ReceiptNo As String, ByVal FCUserId As String, ByVal CheckSum As String, ByVal RandomNo As String, ByVal FormType As String) As System.Data.DataSet
            ' FormType is appended last, after the four values shared with
            ' FC_TemporaryReceiptReport.
            Dim results() As Object = Me.Invoke("FC_AcknowledgementReport", New Object() {ReceiptNo, FCUserId, CheckSum, RandomNo, FormType})
            ' As with the temporary receipt report, the caller must check for the "Data" or
            ' "Error" table before reading any rows.
            Return CType(results(0), System.Data.DataSet)
        End Function
    End Class
End Namespace
