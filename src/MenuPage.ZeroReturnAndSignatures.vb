Imports System.Xml
Partial Public Class MenuPage
    Inherits System.Windows.Forms.Form

    '''''''''''''''''''''''''''''''''''''Zero Return'''''''''''''''''''''''''''''''''''''
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' Every failure inside the handler, whether from the certificate store, XML parsing or the
        ' upload call, ends in the Catch, which shows only the exception message and leaves
        ' txt_msgzr unchanged.
        Try

            Dim sbr As New System.Text.StringBuilder
            Dim ReceiptNo As String
            Dim XMLDoc As XmlDocument
            Dim PasswordResult As String
            Dim RandomNo As String
            Dim IsDgSign As Boolean
            Dim DisplayName As String
            Dim SerialNumber As Object
            Dim Subjectname As String
            Dim Thumbprint As Object

            Dim month As String
            Dim quarter As String
            Dim tax_period As String
            XMLDoc = New XmlDocument
            ' These four start as empty strings so that an unsigned return, or a signed one whose
            ' selection matches no certificate in the store, still passes empty certificate
            ' details to the upload call.
            Subjectname = String.Empty
            DisplayName = String.Empty
            Thumbprint = String.Empty
            SerialNumber = String.Empty
            ' The connection check comes before any validation, so an offline user is told only
            ' about the connection.
            If GotInternet() = False Then
                MsgBox("You are NOT connected to Internet")
                Exit Sub
            End If

            ' Index 0 is the placeholder entry, so a monthly or quarterly return with nothing
            ' chosen stops here; the radio-button handlers reset the combos to 0 so a stale pick
            ' cannot carry over.
            If RadioButton_month.Checked = True And Combo_month.SelectedIndex = 0 Then
                MsgBox("please select month for Monthly Return")
                Exit Sub
            End If
            If RadioButton_quarter.Checked = True And Combo_quarter.SelectedIndex = 0 Then
                MsgBox("please select quarter for Quarterly Return")
                Exit Sub

            End If

            ' Tax period codes: 1 yearly, 2 monthly, 3 quarterly; the unused month or quarter
            ' field is sent as "0".
            If RadioButton_year.Checked = True Then
                tax_period = "1"
                month = "0"
                quarter = "0"
            End If
            If RadioButton_month.Checked = True Then
                tax_period = "2"
                quarter = "0"
                ' The selected month name is upper-cased and mapped to its number, so "March"
                ' becomes "3".
                Select Case (UCase(Combo_month.SelectedItem))

                    Case "JANUARY"
                        month = "1"
                    Case "FEBUARY"
                        month = "2"
                    Case "MARCH"
                        month = "3"
                    Case "APRIL"
                        month = "4"
                    Case "MAY"
                        month = "5"
                    Case "JUNE"
                        month = "6"
                    Case "JULY"
                        month = "7"
                    Case "AUGUST"
                        month = "8"
                    Case "SEPTEMBER"
                        month = "9"
                    Case "OCTOBER"
                        month = "10"
                    Case "NOVEMBER"
                        month = "11"
                    Case "DECEMBER"
                        month = "12"
                End Select

            End If
            If RadioButton_quarter.Checked = True Then
                tax_period = "3"
                month = "0"

                ' Roman-numeral quarters map to digits, so "III" becomes "3".
                Select Case (UCase(Combo_quarter.SelectedItem))
                    Case "I"
                        quarter = "1"
                    Case "II"
                        quarter = "2"
                    Case "III"
                        quarter = "3"
                    Case "IV"
                        quarter = "4"
                End Select
            End If

            ' Signing needs a real certificate chosen (index above the "Select" placeholder);
            ' without one the upload is abandoned before anything is sent.
            If (Chk_ZeroR_DigiSign.Checked = True) Then
                IsDgSign = True
                If (ddlZeroR_Digisign.SelectedIndex <> 0) Then
                    Dim store As New CAPICOM.Store
                    store.Open(CAPICOM.CAPICOM_STORE_LOCATION.CAPICOM_CURRENT_USER_STORE, "My", CAPICOM.CAPICOM_STORE_OPEN_MODE.CAPICOM_STORE_OPEN_READ_ONLY)
                    ' Each certificate in the current user's personal store is compared by simple
                    ' subject name and by the "serial,thumbprint" value that GetCertificateItems
                    ' put in the list; the loop does not stop early, so if several match, the last
                    ' one's details are kept.
                    For Each objcert As CAPICOM.Certificate In store.Certificates
                        Subjectname = objcert.GetInfo(CAPICOM.CAPICOM_CERT_INFO_TYPE.CAPICOM_CERT_INFO_SUBJECT_SIMPLE_NAME)
                        If (Trim(ddlZeroR_Digisign.SelectedItem.text) = Trim(Subjectname)) And (Trim(ddlZeroR_Digisign.SelectedItem.value) = objcert.SerialNumber & "," & objcert.Thumbprint.ToString()) Then
                            Dim validFrom As DateTime = CDate(objcert.ValidFromDate.ToString())
                            Dim validTo As DateTime = CDate(objcert.ValidToDate.ToString())
                            Thumbprint = objcert.Thumbprint.ToString()
                            SerialNumber = objcert.SerialNumber
                            DisplayName = objcert.GetInfo(CAPICOM.CAPICOM_CERT_INFO_TYPE.CAPICOM_CERT_INFO_SUBJECT_SIMPLE_NAME)

                        End If
                    Next
                    store.Close()
                Else
                    MsgBox("Please Select Digital Certificate")
                    Exit Sub
                End If
            Else
                IsDgSign = False
            End If
            ' The random number is sent with the request and also salts the password hash below.
            RandomNo = Me.RandomNumber(100000, 999999)
            ' Password and trimmed TIN are hashed, that hash is lower-cased, the random number is
            ' appended, and the result is hashed again and upper-cased; the service can only check
            ' it if it gets the same random number.
            PasswordResult = UCase(GetMD5Hash(LCase(GetMD5Hash(Me.txtZeroPwd.Text & Trim(Me.txtTIN.Text))) & RandomNo))
            ' A zero return is a single Record whose period fields come from the form and whose
            ' every amount is fixed at 0.00.
            sbr.Append("<?xml version='1.0'?>")
            sbr.Append("<CSTreturn_main>")
            sbr.Append("<Record>")
            ' Text is concatenated without escaping, so a TIN or year containing '<' or '&' makes
            ' LoadXml throw and the Catch reports it.
            sbr.Append("<tin>" + Trim(txtTIN.Text) + "</tin>")
            sbr.Append("<assessment_year>" + Trim(ddlFinYr.Text) + "</assessment_year>")
            sbr.Append("<tax_period>" + tax_period + "</tax_period>")
            sbr.Append("<month1>" + month + "</month1>")
            sbr.Append("<quarter>" + quarter + "</quarter>")
            sbr.Append("<registration_mark>0.00</registration_mark>")
            sbr.Append("<vat_inter_state_purchase>0.00</vat_inter_state_purchase>")
            sbr.Append("<vat_purchase_in_up>0.00</vat_purchase_in_up>")
            sbr.Append("<vat_any_other_purchase>0.00</vat_any_other_purchase>")
            sbr.Append("<non-vat_inter_state_purchase>0.00</non-vat_inter_state_purchase>")
            sbr.Append("<non-vat_purchase_in_up>0.00</non-vat_purchase_in_up>")
            sbr.Append("<non-vat_any_other_Purchase>0.00</non-vat_any_other_Purchase>")
            sbr.Append("<gross_turn_over>0.00</gross_turn_over>")
            sbr.Append("<sale_outside_state>0.00</sale_outside_state>")
            sbr.Append("<sold_out_of_india_export-5-1>0.00</sold_out_of_india_export-5-1>")
            sbr.Append("<sold_into_territory_of_India>0.00</sold_into_territory_of_India>")
            sbr.Append("<sold_out_of_india_export-5-3>0.00</sold_out_of_india_export-5-3>")
            sbr.Append("<sold_within_state>0.00</sold_within_state>")
            sbr.Append("<goods_returned_to_dealer>0.00</goods_returned_to_dealer>")
            sbr.Append("<goods_transferred_to_other_place>0.00</goods_transferred_to_other_place>")
            sbr.Append("<giss_deduction>0.00</giss_deduction>")
            sbr.Append("<giss>0.00</giss>")
            sbr.Append("<sold_inter-state_trade>0.00</sold_inter-state_trade>")
            sbr.Append("<sold_purchase_by_document_transfer>0.00</sold_purchase_by_document_transfer>")
            sbr.Append("<goods_turn_over>0.00</goods_turn_over>")
            sbr.Append("<giss_total>0.00</giss_total>")
            sbr.Append("<net_inter_state_sale>0.00</net_inter_state_sale>")
            sbr.Append("<itc_adjustment>0.00</itc_adjustment>")
            sbr.Append("<tax_payable>0.00</tax_payable>")
            sbr.Append("</Record>")
            sbr.Append("</CSTreturn_main>")
            ' Parsing the string confirms it is well-formed XML before it reaches the upload call.
            XMLDoc.LoadXml(sbr.ToString())
            ' The reply is either a receipt number or an error text from the service.
            ReceiptNo = FileUploadRef.ZeroReturnReceiptNo(XMLDoc, PasswordResult, RandomNo, "FormCSTReturnMain", IsDgSign, Thumbprint, DisplayName, SerialNumber)

            ' Only a numeric reply exactly 14 characters long counts as a receipt; anything else
            ' is shown to the user word for word.
            If (IsNumeric(ReceiptNo)) And (Len(ReceiptNo) = 14) Then
                txt_msgzr.Text = "Your return has been uploaded successfully with Receipt Number :" + ReceiptNo

            Else
                txt_msgzr.Text = ReceiptNo

            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Builds the certificate list used by the digital-signature combos: entry 0 is the "Select"
    ''' placeholder with value 0, which is why every handler treats index 0 as "nothing chosen".
    ''' </summary>
    Public Function GetCertificateItems() As List(Of ListItem)

        Dim drop As Object = New List(Of ListItem)
        Dim store As New CAPICOM.Store
        Dim SubjectName As String
        Dim ThumbPrint As String
        Dim serialNumber As String
        ' ListItem takes the value first and the display text second, matching how the handlers
        ' read .value and .text.
        drop.Add(New ListItem(0, "Select"))
        store.Open(CAPICOM.CAPICOM_STORE_LOCATION.CAPICOM_CURRENT_USER_STORE, "My", CAPICOM.CAPICOM_STORE_OPEN_MODE.CAPICOM_STORE_OPEN_READ_ONLY)
        For Each objcert As CAPICOM.Certificate In store.Certificates
            SubjectName = objcert.GetInfo(CAPICOM.CAPICOM_CERT_INFO_TYPE.CAPICOM_CERT_INFO_SUBJECT_SIMPLE_NAME)
            ThumbPrint = objcert.Thumbprint.ToString()
            serialNumber = objcert.SerialNumber
            ' The value joins serial number and thumbprint with a comma; the handlers rebuild the
            ' same string to find the certificate again, since subject names alone can repeat.
            drop.Add(New ListItem((serialNumber & "," & ThumbPrint), SubjectName))

        Next
        store.Close()
        Return drop
    End Function

#Region "REGISTER DIGITAL CERTIFICATE"
    ''' <summary>
    ''' Shows the chosen certificate's subject, issuer DNS name, validity dates and thumbprint in
    ''' the labels; selecting the placeholder leaves the labels as they were.
    ''' </summary>
    Private Sub ComboBox4_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox4.SelectedIndexChanged
        If ComboBox4.SelectedIndex <> 0 Then
            Dim store As New CAPICOM.Store
            Dim Subjectname As String
            Dim thumbPrint As String
            Dim serialNumber As String
            store.Open(CAPICOM.CAPICOM_STORE_LOCATION.CAPICOM_CURRENT_USER_STORE, "My", CAPICOM.CAPICOM_STORE_OPEN_MODE.CAPICOM_STORE_OPEN_READ_ONLY)
            For Each objcert As CAPICOM.Certificate In store.Certificates
                Subjectname = objcert.GetInfo(CAPICOM.CAPICOM_CERT_INFO_TYPE.CAPICOM_CERT_INFO_SUBJECT_SIMPLE_NAME)
                thumbPrint = objcert.Thumbprint.ToString()
                serialNumber = objcert.SerialNumber
                ' A certificate matches only when both the trimmed subject name and the
                ' "serial,thumbprint" value agree with the selected item.
                If (Trim(ComboBox4.SelectedItem.text) = Trim(Subjectname)) And (Trim(ComboBox4.SelectedItem.value) = serialNumber + "," + thumbPrint) Then
                    Label39.Text = Subjectname
                    Label42.Text = objcert.GetInfo(CAPICOM.CAPICOM_CERT_INFO_TYPE.CAPICOM_CERT_INFO_ISSUER_DNS_NAME)
                    Label44.Text = objcert.ValidFromDate.ToString()
                    Label48.Text = objcert.ValidToDate.ToString()
                    Label49.Text = objcert.Thumbprint.ToString()
                End If
            Next
            store.Close()
        End If
    End Sub

    ''' <summary>
    ''' Registers the selected certificate against the TIN in txt_tindr; the checks run in order:
    ''' certificate chosen, then connection.
    ''' </summary>
    Private Sub btn_registerdc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_registerdc.Click
        Dim Subjectname As String = String.Empty
        Dim RandomNo As String
        Dim encrText As String
        Dim Validuptodate As DateTime
        Dim certIssDnsnam As String
        Dim Validfrmdate As DateTime
        Dim certHash As String
        Dim Thumbprint As String
        Dim serialNumber As String

        If (ComboBox4.SelectedIndex = 0) Then
            MsgBox("Please Select Digital Certificate")
            Exit Sub
        End If
        If GotInternet() = False Then
            MsgBox("You are NOT connected to Internet")
            Exit Sub
        End If
        RandomNo = Me.RandomNumber(100000, 999999)
        ' Same double hash as the zero return, built from the registration password and txt_tindr.
        encrText = UCase(GetMD5Hash(LCase(GetMD5Hash(Me.txtDCPwd.Text & Me.txt_tindr.Text)) & RandomNo))
        If (ComboBox4.SelectedIndex <> 0) Then
            Dim store As New CAPICOM.Store
            store.Open(CAPICOM.CAPICOM_STORE_LOCATION.CAPICOM_CURRENT_USER_STORE, "My", CAPICOM.CAPICOM_STORE_OPEN_MODE.CAPICOM_STORE_OPEN_READ_ONLY)
            For Each objcert As CAPICOM.Certificate In store.Certificates
                Subjectname = objcert.GetInfo(CAPICOM.CAPICOM_CERT_INFO_TYPE.CAPICOM_CERT_INFO_SUBJECT_SIMPLE_NAME)

                If (Trim(ComboBox4.SelectedItem.text) = Trim(Subjectname)) And (Trim(ComboBox4.SelectedItem.value) = objcert.SerialNumber & "," & objcert.Thumbprint.ToString()) Then

                    ' The labels are refilled here as well, and Label39 is what is later sent as
                    ' the subject name.
                    Label39.Text = Subjectname
                    Label42.Text = objcert.GetInfo(CAPICOM.CAPICOM_CERT_INFO_TYPE.CAPICOM_CERT_INFO_ISSUER_DNS_NAME)
                    Label44.Text = objcert.ValidFromDate.ToString()
                    Label48.Text = objcert.ValidToDate.ToString()
                    Label49.Text = objcert.Thumbprint.ToString()
                    Validfrmdate = objcert.ValidFromDate
                    Validuptodate = objcert.ValidToDate
                    Thumbprint = objcert.Thumbprint.ToString()
                    serialNumber = objcert.SerialNumber
                    certIssDnsnam = objcert.GetInfo(CAPICOM.CAPICOM_CERT_INFO_TYPE.CAPICOM_CERT_INFO_ISSUER_DNS_NAME)
                    ' certHash holds the friendly name of the public key's algorithm, not a hash
                    ' of the certificate.
                    certHash = objcert.PublicKey.Algorithm.FriendlyName

                End If
            Next
            store.Close()
        Else
            MsgBox("Please Select Digital Certificate")
            Exit Sub
        End If
        Dim SVFrmDate As Object = String.Empty
        Dim SVUPToDate As Object = String.Empty
        Dim Errmsg As String
        ' Dates go out as month/day/year with no zero padding, so month 7, day 9 becomes "7/9/"
        ' followed by the four-digit year.
        SVFrmDate = Validfrmdate.Month & "/" & Validfrmdate.Day & "/" & Validfrmdate.Year
        SVUPToDate = Validuptodate.Month & "/" & Validuptodate.Day & "/" & Validuptodate.Year

        ' The service's reply, whether success or error, is shown unchanged in the message box.
        Errmsg = FileUploadRef.RegDigitalSign(txt_tindr.Text, encrText, RandomNo, Label39.Text, Thumbprint, certIssDnsnam, serialNumber, SVFrmDate, SVUPToDate, "", certHash)
        MsgBox(Errmsg)
    End Sub
#End Region
#Region "Submit return"
    ''' <summary>
    ''' The new-return certificate combo can be used only while signing is ticked.
    ''' </summary>
    Private Sub CheckBox1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox1.CheckedChanged
        If (CheckBox1.Checked = True) Then
            CMBNew_DigiSign.Enabled = True
        Else
            CMBNew_DigiSign.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' The same rule applies to the certificate combo for pending returns.
    ''' </summary>
    Private Sub CheckBox2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox2.CheckedChanged
        If (CheckBox2.Checked = True) Then
            CmbPendingDigiSign.Enabled = True
        Else
            CmbPendingDigiSign.Enabled = False
        End If
    End Sub
#End Region
    ''''''''''''''''''''''year month quarter '''''''''''''''''''''''''''''
    Private Sub RadioButton_year_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton_year.CheckedChanged
        ' A yearly return uses neither combo, so both go back to the placeholder and are locked.
        Combo_month.SelectedIndex = 0
        Combo_quarter.SelectedIndex = 0
        Combo_month.Enabled = False
        Combo_quarter.Enabled = False
    End Sub

    Private Sub RadioButton_month_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton_month.CheckedChanged
        ' Only the quarter combo is reset; the month combo keeps its value and becomes editable.
        Combo_quarter.SelectedIndex = 0
        Combo_month.Enabled = True
        Combo_quarter.Enabled = False
    End Sub

    Private Sub RadioButton_quarter_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton_quarter.CheckedChanged
        ' Resetting the month combo to the placeholder keeps a month picked earlier from lingering
        ' once quarterly is chosen.
        Combo_month.SelectedIndex = 0
        Combo_month.Enabled = False
        Combo_quarter.Enabled = True
    End Sub


End Class
