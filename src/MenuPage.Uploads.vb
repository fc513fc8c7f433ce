Imports System.Windows
Imports System.Net.NetworkInformation
Imports System.ComponentModel
Imports System.Xml
Imports CAPICOM

Partial Public Class MenuPage
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Uploads a new return in two passes over the chosen folder. It first checks the folder path,
    ''' connectivity and the optional certificate choice, then validates the Excel data. The main
    ''' form is posted first to get a receipt number, and every other recognised sheet is then
    ''' posted against that receipt. Each outcome is appended to lblRcptMsg as one line.
    ''' </summary>
    Private Sub btnUpload_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUpload.Click
        'Variable Declaration
        Dim RandomNo As String
        Dim PasswordResult As String

        ' Trimming first means a path of only spaces counts as empty, e.g. "   " becomes "" with
        ' length 0.
        If (Len(Trim(txtXml.Text)) = 0) Then
            MsgBox("Please Select XML Folder")
            Exit Sub
        End If

        'Check for Internet Connectivity
        If GotInternet() = False Then
            MsgBox("You are NOT connected to Internet")
            Exit Sub
        End If

        ' Only ThumbPrint, DisplayName and SerialNumber are passed on to the upload calls below;
        ' the other certificate values are only read into locals.
        Dim DSFlag As Boolean
        Dim Algo As String
        Dim Issuer As String
        Dim FromDate As Date
        Dim UpToDate As Date
        Dim CertName As String = String.Empty
        Dim DisplayName As String = String.Empty
        Dim SerialNumber As String
        Dim ThumbPrint As String

        ' With the box unchecked, DSFlag is False and the certificate fields keep their defaults:
        ' DisplayName empty, the other strings Nothing.
        If CheckBox1.Checked = True Then
            DSFlag = True
            ' Index 0 of the combo counts as no selection and stops the handler with a prompt.
            If CMBNew_DigiSign.SelectedIndex <> 0 Then
                Dim ObjStore As New CAPICOM.Store

                ' The store is the current user's personal "My" store, opened read-only, so
                ' nothing in it is changed here.
                ObjStore.Open(CAPICOM_STORE_LOCATION.CAPICOM_CURRENT_USER_STORE, "My", CAPICOM_STORE_OPEN_MODE.CAPICOM_STORE_OPEN_READ_ONLY)

                For Each oCert As CAPICOM.Certificate In ObjStore.Certificates
                    ' A certificate is taken only when its subject simple name equals the combo
                    ' text and the combo value equals serial number, comma, thumbprint; e.g.
                    ' serial S and thumbprint T must appear as "S,T" after trimming.
                    CertName = oCert.GetInfo(CAPICOM_CERT_INFO_TYPE.CAPICOM_CERT_INFO_SUBJECT_SIMPLE_NAME)

                    ' Case Sensitive Match
                    If Trim(CMBNew_DigiSign.SelectedItem.text) = Trim(CertName) And Trim(CMBNew_DigiSign.SelectedItem.value) = oCert.SerialNumber + "," + oCert.Thumbprint.ToString Then
                        ' The loop does not stop at a match, so if two certificates match, the
                        ' later one's details are kept; if none match, DSFlag stays True with the
                        ' fields at their defaults.
                        FromDate = CDate(oCert.ValidFromDate.ToString)
                        UpToDate = CDate(oCert.ValidToDate.ToString)
                        ThumbPrint = oCert.Thumbprint.ToString

                        SerialNumber = oCert.SerialNumber

                        Issuer = oCert.GetInfo(CAPICOM_CERT_INFO_TYPE.CAPICOM_CERT_INFO_ISSUER_DNS_NAME)
                        Algo = oCert.PublicKey().Algorithm.FriendlyName
                        DisplayName = oCert.GetInfo(CAPICOM_CERT_INFO_TYPE.CAPICOM_CERT_INFO_SUBJECT_SIMPLE_NAME)
                    End If
                Next

                ' The store is closed only after the loop has read every certificate.
                ObjStore.Close()
            Else
                MsgBox("Please Select Digital Certificate")
                Exit Sub
            End If
        Else
            DSFlag = False
        End If

        ' The outcome text is cleared before validation, so an early exit leaves no lines from an
        ' earlier click.
        lblRcptMsg.Text = ""
        'Validate Excel Data
        If ReturnFormCST.Validate.ValidateExcelData(Trim(txtXml.Text)) = False Then
            Exit Sub
        End If

        'Generate Random Number
        RandomNo = RandomNumber(100000, 999999)
        ' The same RandomNo is mixed into every password hash and sent with every upload call in
        ' this click.
        Dim di As New IO.DirectoryInfo(Trim(txtXml.Text))
        ' Only .xml files directly in the folder are listed; names are compared after UCase, so
        ' "formcstmainform.xml" also matches.
        Dim aryFi As IO.FileInfo() = di.GetFiles("*.xml")
        Dim fi As IO.FileInfo
        Dim SaveFlag As Boolean = False
        lblmsg.Text = String.Empty

        ' This first pass looks only for the main form, so it is sent before the other sheets
        ' whatever order GetFiles returns; the later sheets need the receipt number it produces.
        For Each fi In aryFi
            If UCase(fi.Name) = "FORMCSTMAINFORM.XML" Then
                ' Variable Declaration
                Dim XMLFirstDOC As XmlDocument
                Dim xmlNode As XmlNodeList
                Dim RcptNo As String
                Dim OBJXMLElement As XmlElement
                Dim XMLRecordNo As String

                XMLFirstDOC = New XmlDocument()
                XMLFirstDOC.Load(fi.FullName)
                OBJXMLElement = XMLFirstDOC.DocumentElement
                xmlNode = OBJXMLElement.GetElementsByTagName("Record")
                ' The record number is the first child of the first Record element; if there is no
                ' Record element, xmlNode(0) is Nothing, and the next member access raises an
                ' exception that this handler does not catch.
                XMLRecordNo = xmlNode(0).ChildNodes(0).InnerText.Trim()

                'calculate the hash for Password validation
                PasswordResult = UCase(GetMD5Hash(LCase(GetMD5Hash(txtPwd.Text & XMLRecordNo)) & RandomNo))

                ' The password check value is a double hash: with password "p", record number "R"
                ' and RandomNo "N", the hash of "pR" is lowercased, "N" is appended, the result is
                ' hashed again and then uppercased.
                RcptNo = FileUploadRef.New_UploadEReturnFile(XMLFirstDOC, RandomNo, PasswordResult, ToolVersion, Trim(txtPan.Text), "LOADFORMCSTXMLFILE", "FormCSTMain", DSFlag, ThumbPrint, DisplayName, SerialNumber)

                ' A numeric reply counts as a receipt number, e.g. "12345"; any other text is
                ' treated as an error message.
                If IsNumeric(RcptNo) Then
                    lblmsg.Visible = True
                    lblmsg.Text = "Please note down your Receipt Number for any Future References "
                    lblRcptMsg.Text = lblRcptMsg.Text + ">>Form-CST Main Form : Success" + vbNewLine
                    ' lblRcpt carries the receipt into the second pass, and SaveFlag records that
                    ' the main form was accepted.
                    lblRcpt.Text = Trim(RcptNo)
                    SaveFlag = True
                Else
                    lblRcptMsg.Text = lblRcptMsg.Text + Trim(RcptNo) + vbNewLine
                    ' Leaving here means no dependent sheet is sent after a rejected main form.
                    Exit Sub
                End If
            End If
        Next

        ' The second pass sends the remaining sheets against the receipt in lblRcpt. A failure
        ' here is only appended to the message, and the loop goes on. If no main form file was
        ' found, SaveFlag is False and lblRcpt keeps whatever it held before.
        For Each fi In aryFi
            If UCase(fi.Name) = "FORMCSTTAXPAID.XML" Then
                ' Variable Declaration
                Dim XMLFirstDOC As XmlDocument
                Dim xmlNode As XmlNodeList
                Dim RcptNo As String
                Dim OBJXMLElement As XmlElement
                Dim XMLRecordNo As String

                XMLFirstDOC = New XmlDocument()
                XMLFirstDOC.Load(fi.FullName)
                OBJXMLElement = XMLFirstDOC.DocumentElement
                xmlNode = OBJXMLElement.GetElementsByTagName("Record")
                XMLRecordNo = xmlNode(0).ChildNodes(0).InnerText.Trim()

                'calculate the hash for Password validation
                PasswordResult = UCase(GetMD5Hash(LCase(GetMD5Hash(txtPwd.Text & XMLRecordNo)) & RandomNo))

                ' The sheet keys such as "FormCSTTurnOver_Taxable" and "FormCST_AnexureA" differ
                ' from the file names and are passed exactly as written; keep them unchanged when
                ' editing.
                RcptNo = FileUploadRef.New_UploadRemXmlFile(XMLFirstDOC, Trim(lblRcpt.Text), "LOADFORMCSTXMLFILE", "FormCSTTaxPaid", ToolVersion, PasswordResult, RandomNo, SaveFlag, DSFlag, ThumbPrint, DisplayName, SerialNumber)
                lblRcptMsg.Text = lblRcptMsg.Text + ">> Form-CST Tax Paid : " + RcptNo + vbNewLine
            End If

            ' Each of these blocks repeats the load, the record-number lookup and the hash,
            ' changing only the file name, the sheet key and the message label.
            If UCase(fi.Name) = "FORMCSTTURNOVER.XML" Then

                ' Variable Declaration
                Dim XMLFirstDOC As XmlDocument
                Dim xmlNode As XmlNodeList
                Dim RcptNo As String
                Dim OBJXMLElement As XmlElement
                Dim XMLRecordNo As String

                XMLFirstDOC = New XmlDocument()
                XMLFirstDOC.Load(fi.FullName)
                OBJXMLElement = XMLFirstDOC.DocumentElement
                xmlNode = OBJXMLElement.GetElementsByTagName("Record")
                XMLRecordNo = xmlNode(0).ChildNodes(0).InnerText.Trim()

                'calculate the hash for Password validation
                PasswordResult = UCase(GetMD5Hash(LCase(GetMD5Hash(txtPwd.Text & XMLRecordNo)) & RandomNo))

                RcptNo = FileUploadRef.New_UploadRemXmlFile(XMLFirstDOC, Trim(lblRcpt.Text), "LOADFORMCSTXMLFILE", "FormCSTTurnOver_Taxable", ToolVersion, PasswordResult, RandomNo, SaveFlag, DSFlag, ThumbPrint, DisplayName, SerialNumber)
                lblRcptMsg.Text = lblRcptMsg.Text + ">> Form-CST Turn Over : " + RcptNo + vbNewLine
            End If

            If UCase(fi.Name) = "FORMCST_ANNEXUREA.XML" Then

                ' Variable Declaration
                Dim XMLFirstDOC As XmlDocument
                Dim xmlNode As XmlNodeList
                Dim RcptNo As String
                Dim OBJXMLElement As XmlElement
                Dim XMLRecordNo As String

                XMLFirstDOC = New XmlDocument()
                XMLFirstDOC.Load(fi.FullName)
                OBJXMLElement = XMLFirstDOC.DocumentElement
                xmlNode = OBJXMLElement.GetElementsByTagName("Record")
                XMLRecordNo = xmlNode(0).ChildNodes(0).InnerText.Trim()

                'calculate the hash for Password validation
                PasswordResult = UCase(GetMD5Hash(LCase(GetMD5Hash(txtPwd.Text & XMLRecordNo)) & RandomNo))

                RcptNo = FileUploadRef.New_UploadRemXmlFile(XMLFirstDOC, Trim(lblRcpt.Text), "LOADFORMCSTXMLFILE", "FormCST_AnexureA", ToolVersion, PasswordResult, RandomNo, SaveFlag, DSFlag, ThumbPrint, DisplayName, SerialNumber)
                lblRcptMsg.Text = lblRcptMsg.Text + ">> Form-CST AnexureA : " + RcptNo + vbNewLine

            End If

            If UCase(fi.Name) = "FORMCST_ANNEXUREB.XML" Then

                ' Variable Declaration
                Dim XMLFirstDOC As XmlDocument
                Dim xmlNode As XmlNodeList
                Dim RcptNo As String
                Dim OBJXMLElement As XmlElement
                Dim XMLRecordNo As String

                XMLFirstDOC = New XmlDocument()
                XMLFirstDOC.Load(fi.FullName)
                OBJXMLElement = XMLFirstDOC.DocumentElement
                xmlNode = OBJXMLElement.GetElementsByTagName("Record")
                XMLRecordNo = xmlNode(0).ChildNodes(0).InnerText.Trim()

                'calculate the hash for Password validation
                PasswordResult = UCase(GetMD5Hash(LCase(GetMD5Hash(txtPwd.Text & XMLRecordNo)) & RandomNo))

                RcptNo = FileUploadRef.New_UploadRemXmlFile(XMLFirstDOC, Trim(lblRcpt.Text), "LOADFORMCSTXMLFILE", "FormCST_AnexureB", ToolVersion, PasswordResult, RandomNo, SaveFlag, DSFlag, ThumbPrint, DisplayName, SerialNumber)
                lblRcptMsg.Text = lblRcptMsg.Text + ">> Form-CST AnexureB : " + RcptNo + vbNewLine

            End If

            ' This is the last sheet of the second pass; like the others, its result text is
            ' appended whether or not it succeeded.
            If UCase(fi.Name) = "FORMCST_LISTOFINTERSTATESALES.XML" Then

                ' Variable Declaration
                Dim XMLFirstDOC As XmlDocument
                Dim xmlNode As XmlNodeList
                Dim RcptNo As String
                Dim OBJXMLElement As XmlElement
                Dim XMLRecordNo As String

                XMLFirstDOC = New XmlDocument()
                XMLFirstDOC.Load(fi.FullName)
                OBJXMLElement = XMLFirstDOC.DocumentElement
                xmlNode = OBJXMLElement.GetElementsByTagName("Record")
                XMLRecordNo = xmlNode(0).ChildNodes(0).InnerText.Trim()

                'calculate the hash for Password validation
                PasswordResult = UCase(GetMD5Hash(LCase(GetMD5Hash(txtPwd.Text & XMLRecordNo)) & RandomNo))

                RcptNo = FileUploadRef.New_UploadRemXmlFile(XMLFirstDOC, Trim(lblRcpt.Text), "LOADFORMCSTXMLFILE", "FormCST_ListofInterstateSales", ToolVersion, PasswordResult, RandomNo, SaveFlag, DSFlag, ThumbPrint, DisplayName, SerialNumber)
                lblRcptMsg.Text = lblRcptMsg.Text + ">> FormCST_ListofInterstateSales : " + RcptNo + vbNewLine

            End If

        Next

    End Sub


    ''' <summary>
    ''' Uploads data to an existing receipt. The mode is chosen by which group box is visible. The
    ''' CSC box requires the receipt, VLE ID and reference number to exist together. Outside it, a
    ''' receipt tied to a CSC is refused, and the FC box swaps in the receipt returned by
    ''' ifFCReceiptExist. Every sheet then goes through UploadXMLFiles.
    ''' </summary>
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click

        ' lblIsValid and IsValid are read by UploadXMLFiles to choose the check value, so both
        ' must be set before the upload loop runs.
        lblIsValid.Text = "False"
        '''''Scenario 1 if user selects Common Service Center''''
        '''''For Common Service Center they need to enter Vle Id and Reference No''''
        '''''Scenario 2 if user selects Facilitation Center''''
        '''''For Facilitation Center we need only Receipt Number''''
        'Local Variable Declaration
        Dim RandomNo As String

        If (Len(Trim(txtXMLFold.Text)) = 0) Then
            MsgBox("Please Select XML Folder")
            Exit Sub
        End If

        ' Here the data check runs before the connectivity check, the reverse of the order in
        ' btnUpload.
        If ReturnFormCST.Validate.ValidateExcelData(Trim(txtXMLFold.Text)) = False Then
            Exit Sub
        End If

        'Check for Internet Connectivity
        If GotInternet() = False Then
            MsgBox("You are NOT connected to Internet")
            Exit Sub
        End If
        Dim DSFlag As Boolean
        Dim Algo As String
        Dim Issuer As String
        Dim FromDate As Date
        Dim UpToDate As Date
        Dim CertName As String = String.Empty
        Dim DisplayName As String = String.Empty
        Dim SerialNumber As String
        Dim ThumbPrint As String

        ' Certificate selection works as in btnUpload, but reads CheckBox2 and CmbPendingDigiSign.
        If (CheckBox2.Checked = True) Then
            DSFlag = True
            If CmbPendingDigiSign.SelectedIndex <> 0 Then
                Dim ObjStore As New CAPICOM.Store

                ObjStore.Open(CAPICOM_STORE_LOCATION.CAPICOM_CURRENT_USER_STORE, "My", CAPICOM_STORE_OPEN_MODE.CAPICOM_STORE_OPEN_READ_ONLY)

                For Each oCert As CAPICOM.Certificate In ObjStore.Certificates
                    CertName = oCert.GetInfo(CAPICOM_CERT_INFO_TYPE.CAPICOM_CERT_INFO_SUBJECT_SIMPLE_NAME)

                    ' Case Sensitive Match
                    If Trim(CmbPendingDigiSign.SelectedItem.text) = Trim(CertName) And Trim(CmbPendingDigiSign.SelectedItem.value) = oCert.SerialNumber + "," + oCert.Thumbprint.ToString Then
                        FromDate = CDate(oCert.ValidFromDate.ToString)
                        UpToDate = CDate(oCert.ValidToDate.ToString)
                        ThumbPrint = oCert.Thumbprint.ToString
                        SerialNumber = oCert.SerialNumber
                        Issuer = oCert.GetInfo(CAPICOM_CERT_INFO_TYPE.CAPICOM_CERT_INFO_ISSUER_DNS_NAME)
                        Algo = oCert.PublicKey().Algorithm.FriendlyName
                        DisplayName = oCert.GetInfo(CAPICOM_CERT_INFO_TYPE.CAPICOM_CERT_INFO_SUBJECT_SIMPLE_NAME)
                    End If
                Next

                ObjStore.Close()
            Else
                MsgBox("Please Select Digital Certificate")
                Exit Sub
            End If
        Else
            DSFlag = False
        End If

        txtmsg1.Text = ""

        RandomNo = RandomNumber(100000, 999999)

        Dim RcptNumber As String


        Dim di As New IO.DirectoryInfo(Trim(txtXMLFold.Text))
        Dim aryFi As IO.FileInfo() = di.GetFiles("*.xml")


        ' The typed receipt is used unless the FC branch below replaces it.
        RcptNumber = txtURcpt.Text

        Dim fi As IO.FileInfo

        lblmsg.Text = String.Empty
        'If Scenario 1
        If GroupBoxCSC.Visible Then
            ' In CSC mode both flags are True, so UploadXMLFiles sends "-" instead of a password
            ' hash unless the FC box is also visible.
            IsValid = True
            lblIsValid.Text = "True"
            'If Receipt Number   exist in Database with combination of VleID and Reference No
            'Then Perform Update Operation
            If FileUploadRef.ifCSCReceiptExist(Trim(txtURcpt.Text), Trim(txtVLEID.Text), Trim(txtRefNo.Text)) = False Then
                ' The same three trimmed values are used for this check, and the upload itself
                ' later uses only the receipt.
                txtmsg1.Text = "Invalid Receipt Number,VLE ID or Reference Number."
                Exit Sub
            End If
        Else
            'Reset the Name Value
            lblmsg.Text = String.Empty
            ' Outside CSC mode both flags are False, which makes UploadXMLFiles hash the dealer
            ' password with the record number.
            IsValid = False
            lblIsValid.Text = "False"

            If FileUploadRef.ifCSCReceiptExist(Trim(txtURcpt.Text), Trim(txtVLEID.Text), Trim(txtRefNo.Text)) = True Then
                txtmsg1.Text = "Receipt has been generated by CSC Center.Hence data could be uploaded only by them."
                Exit Sub
            End If
        End If
        'If Scenario 2
        If GroupBoxFC.Visible Then
            IsValid = True
            lblIsValid.Text = "True"
            ' The returned text counts as a valid receipt only at exactly 14 characters; e.g. a
            ' 13-character or empty reply is rejected.
            RcptNumber = FileUploadRef.ifFCReceiptExist(Trim(txtURcpt.Text), Trim(txtFCUP_UserId.Text))
            If Len(RcptNumber) <> 14 Then
                txtmsg1.Text = "Invalid Receipt Number,FC User ID or FC Password."
                Exit Sub
            Else
                MsgBox("Your Receipt Number Is : " & RcptNumber & vbNewLine & "Note this receipt number for future references.")
                ' The link's Name is set to the receipt number before the link is shown.
                lnkFCUP_PrintReport.Name = RcptNumber
                lnkFCUP_PrintReport.Visible = True
            End If
        End If

        ' A single pass with no ordering: every recognised file is sent, and each result is
        ' appended to txtmsg1. XMLDoc.Load runs outside UploadXMLFiles' Try, so a file that cannot
        ' be parsed raises here.
        For Each fi In aryFi
            'If File Name is FormCSTMainForm.xml
            If UCase(fi.Name) = "FORMCSTMAINFORM.XML" Then
                Dim XMLDoc As New Xml.XmlDocument

                'Load The XML Document
                XMLDoc.Load(fi.FullName)
                ' The label argument, here "Form CST Main Form", is used only to format the result
                ' line.
                txtmsg1.Text = txtmsg1.Text + UploadXMLFiles(XMLDoc, Trim(RcptNumber), Trim(txtUPwd.Text), "LOADFORMCSTXMLFILE", "FormCSTMain", "Form CST Main Form", ToolVersion, DSFlag, ThumbPrint, DisplayName, SerialNumber)

            End If
            'If File Name is FormCSTTaxPaid.xml
            If UCase(fi.Name) = "FORMCSTTAXPAID.XML" Then
                Dim XMLDoc As New Xml.XmlDocument

                'Load The XML Document
                XMLDoc.Load(fi.FullName)
                txtmsg1.Text = txtmsg1.Text + UploadXMLFiles(XMLDoc, Trim(RcptNumber), Trim(txtUPwd.Text), "LOADFORMCSTXMLFILE", "FormCSTTaxPaid", "Form-CST Tax Paid", ToolVersion, DSFlag, ThumbPrint, DisplayName, SerialNumber)

            End If
            'If File Name is FormCSTTurnOver.xml
            If UCase(fi.Name) = "FORMCSTTURNOVER.XML" Then
                Dim XMLDoc As New Xml.XmlDocument

                'Load The XML Document
                XMLDoc.Load(fi.FullName)
                txtmsg1.Text = txtmsg1.Text + UploadXMLFiles(XMLDoc, Trim(RcptNumber), Trim(txtUPwd.Text), "LOADFORMCSTXMLFILE", "FormCSTTurnOver_Taxable", "Form-CST Turn Over", ToolVersion, DSFlag, ThumbPrint, DisplayName, SerialNumber)

            End If
            'If File Name is FormCST_AnnexureA.xml
            If UCase(fi.Name) = "FORMCST_ANNEXUREA.XML" Then
                Dim XMLDoc As New Xml.XmlDocument

                'Load The XML Document
                XMLDoc.Load(fi.FullName)
                txtmsg1.Text = txtmsg1.Text + UploadXMLFiles(XMLDoc, Trim(RcptNumber), Trim(txtUPwd.Text), "LOADFORMCSTXMLFILE", "FormCST_AnexureA", "Form-CST Annexure-A", ToolVersion, DSFlag, ThumbPrint, DisplayName, SerialNumber)

            End If
            'If File Name is FormCST_AnnexureB.xml
            If UCase(fi.Name) = "FORMCST_ANNEXUREB.XML" Then
                Dim XMLDoc As New Xml.XmlDocument

                'Load The XML Document
                XMLDoc.Load(fi.FullName)
                txtmsg1.Text = txtmsg1.Text + UploadXMLFiles(XMLDoc, Trim(RcptNumber), Trim(txtUPwd.Text), "LOADFORMCSTXMLFILE", "FormCST_AnexureB", "Form-CST Annexure-B", ToolVersion, DSFlag, ThumbPrint, DisplayName, SerialNumber)

            End If
            'If File Name is FormCST_ListOfInterstateSales.xml
            If UCase(fi.Name) = "FORMCST_LISTOFINTERSTATESALES.XML" Then
                Dim XMLDoc As New Xml.XmlDocument

                'Load The XML Document
                XMLDoc.Load(fi.FullName)
                ' The sheet key and label differ in spelling from the file name; only the key is
                ' sent.
                txtmsg1.Text = txtmsg1.Text + UploadXMLFiles(XMLDoc, Trim(RcptNumber), Trim(txtUPwd.Text), "LOADFORMCSTXMLFILE", "FormCST_ListofInterstateSales", "Form-CST List of InterstateSales", ToolVersion, DSFlag, ThumbPrint, DisplayName, SerialNumber)

            End If

        Next
    End Sub

    ''' <summary>
    ''' Sends one sheet to an existing receipt. It returns "&gt;&gt; label : reply" with a newline,
    ''' or only the exception text on failure. The check value depends on form state: in CSC mode it
    ''' stays empty and is sent as "-". Otherwise the dealer password is hashed with the record
    ''' number, and in FC mode the FC user ID and password are hashed instead. A reply of "SUCCESS"
    ''' in any case sets lblIsValid to "True".
    ''' </summary>
    Public Function UploadXMLFiles(ByVal XMLDOC As XmlDocument, ByVal RcptNo As String, ByVal DealerPWD As String, ByVal TableName As String, ByVal ColumnName As String, ByVal SheetName As String, ByVal ToolVersion As String, ByVal IsDigitallySigned As Boolean, ByVal ThumbPrint As String, ByVal CN As String, ByVal SerialNo As String) As String

        'Local Variable Declaration
        Dim RandomNo As String
        Dim CRC As String = ""
        Dim RcptNumber As String = String.Empty
        Dim Result As String = String.Empty

        Dim xmlNode As XmlNodeList
        Dim OBJXMLElement As XmlElement

        Try
            OBJXMLElement = XMLDOC.DocumentElement
            xmlNode = OBJXMLElement.GetElementsByTagName("Record")
            ' A fresh RandomNo is drawn for each file, so each sheet's hash uses its own value.
            RandomNo = RandomNumber(100000, 999999)
            ' The block is skipped only when both flags are True and the FC box is hidden, which
            ' is the CSC case.
            If lblIsValid.Text = "False" Or IsValid = False Or GroupBoxFC.Visible Then
                ' This is the record number from the file, not the RcptNo parameter; the parameter
                ' is what is sent as the receipt.
                RcptNumber = xmlNode(0).ChildNodes(0).InnerText.Trim()
                ' With DealerPWD "p", record "R" and random "N": the hash of "pR" is lowercased,
                ' "N" is appended, and that is hashed and uppercased; an empty or Nothing password
                ' contributes "".
                CRC = UCase(GetMD5Hash(LCase(GetMD5Hash(IIf((String.IsNullOrEmpty(DealerPWD)), "", DealerPWD) & RcptNumber)) & RandomNo))

                'For FP ID Login
                If GroupBoxFC.Visible Then
                    ' In FC mode the value above is replaced: user ID and password are joined,
                    ' e.g. "u1" and "pw" give "u1pw", then double-hashed with RandomNo the same
                    ' way.
                    CRC = UCase(GetMD5Hash(LCase(GetMD5Hash(txtFCUP_UserId.Text & txtFCUP_Pwd.Text)) & RandomNo))
                End If
            End If

            If GroupBoxFC.Visible Then
                ' lblIsValid.Text is sent as the text "True" or "False", and an empty CRC is
                ' replaced by "-".
                UploadXMLFiles = FileUploadRef.FC_New_UploadRemXmlFile(XMLDOC, txtFCUP_UserId.Text.Trim(), Trim(RcptNo), TableName, ColumnName, ToolVersion, IIf((String.IsNullOrEmpty(CRC)), "-", CRC), RandomNo, lblIsValid.Text, IsDigitallySigned, ThumbPrint, CN, SerialNo)
            Else
                UploadXMLFiles = FileUploadRef.New_UploadRemXmlFile(XMLDOC, Trim(RcptNo), TableName, ColumnName, ToolVersion, IIf((String.IsNullOrEmpty(CRC)), "-", CRC), RandomNo, lblIsValid.Text, IsDigitallySigned, ThumbPrint, CN, SerialNo)
            End If
            Result = ">> " & SheetName & " : " & UploadXMLFiles & vbNewLine
            ' The comparison ignores case. After a success, later files in the same Button4 loop
            ' send "True", but the hashing choice still follows IsValid and the FC box.
            If UCase(UploadXMLFiles) = "SUCCESS" Then
                lblIsValid.Text = "True"
            End If

        Catch ex As Exception
            ' Any failure, including a file with no Record element, becomes the return value
            ' without the ">> " prefix or trailing newline.
            Result = ex.Message
        End Try

        Return Result

    End Function

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        ' Browsing starts from the desktop tree; the chosen path fills txtXMLFold, which Button4
        ' reads, while btnUpload reads txtXml.
        FolderBrowserDialog1.RootFolder = System.Environment.SpecialFolder.Desktop

        If (FolderBrowserDialog1.ShowDialog() = Windows.Forms.DialogResult.OK) Then
            txtXMLFold.Text = FolderBrowserDialog1.SelectedPath
        End If
    End Sub

    Public Sub GetInternetInfo()
    End Sub

    'Check the Internet connectivity
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' Each tick builds a new ConnectQualityView and calls CheckInetConnection; the upload
        ' handlers gate on GotInternet instead.
        Dim obj As ConnectQualityView
        obj = New ConnectQualityView()
        Dim IsConnected As Boolean = obj.CheckInetConnection()

    End Sub

End Class
