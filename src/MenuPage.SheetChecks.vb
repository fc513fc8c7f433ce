' Validates three sheets of a workbook that must be named FORMCST.XLS or FORMCST.XLSX, and offers
' a grid for fixing rows that fail. Each check handler first makes sure FormCSTErrors, XML and ZIP
' folders exist beside the workbook. It then loads one sheet into the shared dt field, describes
' its columns with four position-aligned lists and passes them to ChkMainForm or CheckValues with
' a target table name. On failure it enables a link that reloads the sheet and opens GridData with
' that sheet's error row and column data. The remaining members handle the XML folder step,
' hashing, random numbers, an internet check and form setup.
Imports System.Security.Cryptography
Imports System.IO
Imports System.Windows.Forms
Imports System.Data.SqlClient
Imports System.Data
Imports System.Runtime.InteropServices
Imports System.Xml
Imports System.Text
Imports System.Data.OleDb
Imports System.Web.Services.Protocols
Imports iTextSharp.text.pdf
Imports iTextSharp.text.html
Imports Ionic.Zip
Imports System.Net
Imports System.Security.Cryptography.X509Certificates
Imports System.Drawing


Partial Public Class MenuPage
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Checks the main-form sheet. The folder creation, sheet validation, load and column checks
    ''' must run in this order, since every later step uses the workbook's directory and the freshly
    ''' loaded dt.
    ''' </summary>
    Private Sub lnkMainform_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkMainform.LinkClicked
        fso1 = New Scripting.FileSystemObjectClass
        Dim objMainColType, objMainlen, objMainMsg, objMainTabName As ArrayList
        ' Only a file named FORMCST.XLS or FORMCST.XLSX is accepted, compared in upper case so any
        ' letter case passes. Anything else stops here, before any output folder is created.
        If UCase(Path.GetFileName(OpenFileDialog1.FileName)) <> "FORMCST.XLS" And UCase(Path.GetFileName(OpenFileDialog1.FileName)) <> "FORMCST.XLSX" Then
            MsgBox("Sorry, Incorrect file selected", MsgBoxStyle.Critical, "File not correct")
            Exit Sub
        End If
        ' Each folder is created only when missing, so repeated runs reuse the same error, XML and
        ' ZIP folders beside the workbook.
        If fso1.FolderExists(Path.GetDirectoryName(OpenFileDialog1.FileName) & "\FormCSTErrors") = False Then
            fso1.CreateFolder(Path.GetDirectoryName(OpenFileDialog1.FileName) & "\FormCSTErrors")
        End If
        If fso1.FolderExists(Path.GetDirectoryName(OpenFileDialog1.FileName) & "\XML") = False Then
            fso1.CreateFolder(Path.GetDirectoryName(OpenFileDialog1.FileName) & "\XML")
        End If
        If fso1.FolderExists(Path.GetDirectoryName(OpenFileDialog1.FileName) & "\ZIP") = False Then
            fso1.CreateFolder(Path.GetDirectoryName(OpenFileDialog1.FileName) & "\ZIP")
        End If

        ' This runs before dt is cleared, so a rejected sheet leaves the previously loaded table
        ' untouched.
        If ChkValidExcelFile(OpenFileDialog1.FileName, "FormCSTMainForm", 2) = False Then
            lblerr.ForeColor = Drawing.Color.Red
            lblerr.Text = "Invalid Excel File.Please download Latest Excel Files from www.comtaxup.nic.in"
            lblerr.Visible = True
            Exit Sub
        End If
        ' dt must already refer to a table when this handler runs, because Clear is called on it
        ' before it is replaced.
        dt.Clear()
        dt.Dispose()

        SQL = "SELECT * FROM [FormCSTMainForm$]"

        dt = SqlDataFunctions.LoadData(OpenFileDialog1.FileName, SQL, "FormCSTMainForm")
        ' These four lists are read by position, so entry N of each describes the same sheet
        ' column. For example, index 5 pairs type Char, length 18, label "Registration Mark (if
        ' any)" and table column registration_mark. Adding or removing a column means changing all
        ' four lists at the same index; each list here holds 29 entries.
        objMainColType = New ArrayList
        objMainlen = New ArrayList
        objMainMsg = New ArrayList
        objMainTabName = New ArrayList
        objMainColType.Add("TIN")
        objMainColType.Add("AYear")
        objMainColType.Add("TPeriod")
        objMainColType.Add("Month")
        objMainColType.Add("Quarter")
        objMainColType.Add("Char")
        objMainColType.Add("Number")
        objMainColType.Add("Number")
        objMainColType.Add("Number")
        objMainColType.Add("Number")
        objMainColType.Add("Number")
        objMainColType.Add("Number")
        objMainColType.Add("Number")
        objMainColType.Add("Number")
        objMainColType.Add("Number")
        objMainColType.Add("Number")
        objMainColType.Add("Number")
        objMainColType.Add("Number")
        objMainColType.Add("Number")
        objMainColType.Add("Number")
        objMainColType.Add("Number")
        objMainColType.Add("Number")
        objMainColType.Add("Number")
        objMainColType.Add("Number")
        objMainColType.Add("Number")
        objMainColType.Add("Number")
        objMainColType.Add("Number")
        objMainColType.Add("Number")
        objMainColType.Add("Number")
        ' Lengths are stored as strings, in the same order as the types above: 11 for the TIN, 9
        ' for the assessment year, and 15 for every Number column.
        objMainlen.Add("11")
        objMainlen.Add("9")
        objMainlen.Add("1")
        objMainlen.Add("2")
        objMainlen.Add("1")
        objMainlen.Add("18")
        objMainlen.Add("15")
        objMainlen.Add("15")
        objMainlen.Add("15")
        objMainlen.Add("15")
        objMainlen.Add("15")
        objMainlen.Add("15")
        objMainlen.Add("15")
        objMainlen.Add("15")
        objMainlen.Add("15")
        objMainlen.Add("15")
        objMainlen.Add("15")
        objMainlen.Add("15")
        objMainlen.Add("15")
        objMainlen.Add("15")
        objMainlen.Add("15")
        objMainlen.Add("15")
        objMainlen.Add("15")
        objMainlen.Add("15")
        objMainlen.Add("15")
        objMainlen.Add("15")
        objMainlen.Add("15")
        objMainlen.Add("15")
        objMainlen.Add("15")
        ' Readable column labels, aligned with the types and lengths above.
        objMainMsg.Add("Dealer TIN")
        objMainMsg.Add("Assessment Year")
        objMainMsg.Add("Tax Period")
        objMainMsg.Add("Month")
        objMainMsg.Add("Quarter")
        objMainMsg.Add("Registration Mark (if any)")
        objMainMsg.Add("VAT Inter State Purchase")
        objMainMsg.Add("VAT Purchase in U.P")
        objMainMsg.Add("VAT any other Purchase")
        objMainMsg.Add("Non-VAT Inter State Purchase")
        objMainMsg.Add("Non-VAT Purchase in U.P")
        objMainMsg.Add("Non-VAT any other Purchase")
        objMainMsg.Add("Gross Turn Over")
        objMainMsg.Add("Sale Outside State")
        objMainMsg.Add("Sold out of India (Export-5-1)")
        objMainMsg.Add("Sold into territory of India")
        objMainMsg.Add("Sold out of India (Export-5-3)")
        objMainMsg.Add("Sold within State")
        objMainMsg.Add("Goods returned to dealer")
        objMainMsg.Add("Goods transferred to other place")
        objMainMsg.Add("GISS Deduction")
        objMainMsg.Add("GISS")
        objMainMsg.Add("Sold Inter-State Trade")
        objMainMsg.Add("Sold Purchase by Document Transfer")
        objMainMsg.Add("Goods Turn Over")
        objMainMsg.Add("GISS Total")
        objMainMsg.Add("Net Inter State Sale")
        objMainMsg.Add("ITC Adjustment")
        objMainMsg.Add("Tax Payable")
        ' Target column names, aligned with the lists above. Some contain hyphens, such as
        ' non-vat_inter_state_purchase, so they must be kept exactly as written.
        objMainTabName.Add("tin")
        objMainTabName.Add("assessment_year")
        objMainTabName.Add("tax_period")
        objMainTabName.Add("month1")
        objMainTabName.Add("quarter")
        objMainTabName.Add("registration_mark")
        objMainTabName.Add("vat_inter_state_purchase")
        objMainTabName.Add("vat_purchase_in_up")
        objMainTabName.Add("vat_any_other_purchase")
        objMainTabName.Add("non-vat_inter_state_purchase")
        objMainTabName.Add("non-vat_purchase_in_up")
        objMainTabName.Add("non-vat_any_other_Purchase")
        objMainTabName.Add("gross_turn_over")
        objMainTabName.Add("sale_outside_state")
        objMainTabName.Add("sold_out_of_india_export-5-1")
        objMainTabName.Add("sold_into_territory_of_India")
        objMainTabName.Add("sold_out_of_india_export-5-3")
        objMainTabName.Add("sold_within_state")
        objMainTabName.Add("goods_returned_to_dealer")
        objMainTabName.Add("goods_transferred_to_other_place")
        objMainTabName.Add("giss_deduction")
        objMainTabName.Add("giss")
        objMainTabName.Add("sold_inter-state_trade")
        objMainTabName.Add("sold_purchase_by_document_transfer")
        objMainTabName.Add("goods_turn_over")
        objMainTabName.Add("giss_total")
        objMainTabName.Add("net_inter_state_sale")
        objMainTabName.Add("itc_adjustment")
        objMainTabName.Add("tax_payable")

        ' An empty sheet ends the handler here. None of the status label, picture box or check
        ' call is touched.
        If dt.Rows.Count = 0 Then
            LinkLabel4.Text = "No Data Found.."
            Exit Sub
        End If
        ' The main form uses ChkMainForm, while the other two sheets use CheckValues. The last
        ' argument is the workbook's folder, under which the error and XML folders were created
        ' above.
        If ChkMainForm(dt, objMainColType, objMainlen, objMainMsg, objMainTabName, "CSTreturn_main", Path.GetDirectoryName(OpenFileDialog1.FileName).ToString()) = False Then
            lblerr.Text = "Error Found.Please refer to error file at " + Path.GetDirectoryName(OpenFileDialog1.FileName).ToString() + "\FormCSTErrors"
            lblerr.ForeColor = System.Drawing.Color.Red
            lblerr.Visible = True
            ' Enabling LinkLabel4 is what lets the user open the correction grid for this sheet
            ' through LinkLabel4_LinkClicked.
            LinkLabel4.Enabled = True
            LinkLabel4.Text = "Remove Errors"
            PB1.Visible = True
            PB1.Image = PB1.ErrorImage
        Else
            lblerr.Text = "XML Files created at " + Path.GetDirectoryName(OpenFileDialog1.FileName).ToString() + "\XML"
            lblerr.ForeColor = System.Drawing.Color.Green
            lblerr.Visible = True
            LinkLabel4.Enabled = False
            LinkLabel4.Text = "Success"
            LinkLabel4.ForeColor = System.Drawing.Color.Green
            PB1.Visible = True
        End If
    End Sub
    ''' <summary>
    ''' Checks the tax-paid sheet in the same way as the main form, with eleven aligned column
    ''' descriptions and CheckValues as the checker.
    ''' </summary>
    Private Sub lnkVatNonVat_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkVatNonVat.LinkClicked
        fso1 = New Scripting.FileSystemObjectClass
        Dim objMainColType, objMainlen, objMainMsg, objMainTabName As ArrayList
        If UCase(Path.GetFileName(OpenFileDialog1.FileName)) <> "FORMCST.XLS" And UCase(Path.GetFileName(OpenFileDialog1.FileName)) <> "FORMCST.XLSX" Then
            MsgBox("Sorry, Incorrect file selected", MsgBoxStyle.Critical, "File not correct")
            Exit Sub
        End If
        If fso1.FolderExists(Path.GetDirectoryName(OpenFileDialog1.FileName) & "\FormCSTErrors") = False Then
            fso1.CreateFolder(Path.GetDirectoryName(OpenFileDialog1.FileName) & "\FormCSTErrors")
        End If
        If fso1.FolderExists(Path.GetDirectoryName(OpenFileDialog1.FileName) & "\XML") = False Then
            fso1.CreateFolder(Path.GetDirectoryName(OpenFileDialog1.FileName) & "\XML")
        End If
        If fso1.FolderExists(Path.GetDirectoryName(OpenFileDialog1.FileName) & "\ZIP") = False Then
            fso1.CreateFolder(Path.GetDirectoryName(OpenFileDialog1.FileName) & "\ZIP")
        End If
        ' The sheet name and number passed here differ per handler: 2 for the main form, 11 here
        ' and 10 for the turnover sheet.
        If ChkValidExcelFile(OpenFileDialog1.FileName, "FormCSTTaxPaid", 11) = False Then
            lblerr.ForeColor = Drawing.Color.Red
            lblerr.Text = "Invalid Excel File.Please download Latest Excel Files from www.comtaxup.nic.in"
            lblerr.Visible = True
            Exit Sub
        End If

        ' As in the main-form handler, dt is cleared and disposed only after the sheet passed
        ' validation, then replaced by the new load.
        dt.Clear()
        dt.Dispose()
        SQL = "SELECT * FROM [FormCSTTaxPaid$]"
        dt = SqlDataFunctions.LoadData(OpenFileDialog1.FileName, SQL, "FormCSTTaxPaid")
        ' Eleven entries per list. Unlike the main form, this sheet mixes Char, Number and Date
        ' columns. For example, index 7 is a Number of length 4 labelled "Bank Code".
        objMainColType = New ArrayList
        objMainlen = New ArrayList
        objMainMsg = New ArrayList
        objMainTabName = New ArrayList
        objMainColType.Add("TIN")
        objMainColType.Add("AYear")
        objMainColType.Add("TPeriod")
        objMainColType.Add("Month")
        objMainColType.Add("Quarter")
        objMainColType.Add("Char")
        objMainColType.Add("Number")
        objMainColType.Add("Number")
        objMainColType.Add("Char")
        objMainColType.Add("Char")
        ' The only Date column, with length 10, matched to the label "Date" and the table column
        ' Date.
        objMainColType.Add("Date")

        objMainlen.Add("11")
        objMainlen.Add("9")
        objMainlen.Add("1")
        objMainlen.Add("2")
        objMainlen.Add("1")
        objMainlen.Add("50")
        objMainlen.Add("15")
        objMainlen.Add("4")
        objMainlen.Add("100")
        objMainlen.Add("50")
        objMainlen.Add("10")

        objMainMsg.Add("Dealer TIN")
        objMainMsg.Add("Assessment Year")
        objMainMsg.Add("Tax Period")
        objMainMsg.Add("Month")
        objMainMsg.Add("Quarter")
        objMainMsg.Add("Challan Number")
        objMainMsg.Add("Amount")
        objMainMsg.Add("Bank Code")
        objMainMsg.Add("Branch Name")
        objMainMsg.Add("District")
        objMainMsg.Add("Date")


        objMainTabName.Add("tin")
        objMainTabName.Add("assessment_year")
        objMainTabName.Add("tax_period")
        objMainTabName.Add("month1")
        objMainTabName.Add("quarter")
        objMainTabName.Add("challan_number")
        objMainTabName.Add("amount")
        objMainTabName.Add("bank_code")
        objMainTabName.Add("branch_name")
        objMainTabName.Add("district")
        objMainTabName.Add("Date")

        ' LinkLabel5 is made visible before the empty check, so the "No Data Found.." text can
        ' actually be seen.
        LinkLabel5.Visible = True
        If dt.Rows.Count = 0 Then
            LinkLabel5.Text = "No Data Found.."
            Exit Sub
        End If
        ' A False result switches LinkLabel5 to "Remove Errors", which opens the correction grid
        ' for Form_CST_tax_paid.
        If CheckValues(dt, objMainColType, objMainlen, objMainMsg, objMainTabName, "Form_CST_tax_paid", Path.GetDirectoryName(OpenFileDialog1.FileName).ToString()) = False Then
            lblerr.Text = "Error Found.Please refer to error file at " + Path.GetDirectoryName(OpenFileDialog1.FileName).ToString() + "\FormCSTErrors"
            lblerr.ForeColor = System.Drawing.Color.Red
            lblerr.Visible = True
            LinkLabel5.Enabled = True
            LinkLabel5.Text = "Remove Errors"
            PB2.Visible = True
            PB2.Image = PB2.ErrorImage
        Else
            lblerr.Text = "XML Files created at " + Path.GetDirectoryName(OpenFileDialog1.FileName).ToString() + "\XML"
            lblerr.ForeColor = System.Drawing.Color.Green
            lblerr.Visible = True
            LinkLabel5.Enabled = False
            LinkLabel5.Text = "Success"
            LinkLabel5.ForeColor = System.Drawing.Color.Green
            PB2.Visible = True
        End If
    End Sub
    ''' <summary>
    ''' Checks the turnover sheet with ten aligned column descriptions and CheckValues.
    ''' </summary>
    Private Sub lnkTaxDtlS_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkTaxDtlS.LinkClicked
        fso1 = New Scripting.FileSystemObjectClass
        Dim objMainColType, objMainlen, objMainMsg, objMainTabName As ArrayList
        If UCase(Path.GetFileName(OpenFileDialog1.FileName)) <> "FORMCST.XLS" And UCase(Path.GetFileName(OpenFileDialog1.FileName)) <> "FORMCST.XLSX" Then
            MsgBox("Sorry, Incorrect file selected", MsgBoxStyle.Critical, "File not correct")
            Exit Sub
        End If
        If fso1.FolderExists(Path.GetDirectoryName(OpenFileDialog1.FileName) & "\FormCSTErrors") = False Then
            fso1.CreateFolder(Path.GetDirectoryName(OpenFileDialog1.FileName) & "\FormCSTErrors")
        End If
        If fso1.FolderExists(Path.GetDirectoryName(OpenFileDialog1.FileName) & "\XML") = False Then
            fso1.CreateFolder(Path.GetDirectoryName(OpenFileDialog1.FileName) & "\XML")
        End If
        If fso1.FolderExists(Path.GetDirectoryName(OpenFileDialog1.FileName) & "\ZIP") = False Then
            fso1.CreateFolder(Path.GetDirectoryName(OpenFileDialog1.FileName) & "\ZIP")
        End If
        If ChkValidExcelFile(OpenFileDialog1.FileName, "FormCSTTurnOver", 10) = False Then
            lblerr.ForeColor = Drawing.Color.Red
            lblerr.Text = "Invalid Excel File.Please download Latest Excel Files from www.comtaxup.nic.in"
            lblerr.Visible = True
            Exit Sub
        End If
        dt.Clear()
        dt.Dispose()
        SQL = "SELECT * FROM [FormCSTTurnOver$]"
        dt = SqlDataFunctions.LoadData(OpenFileDialog1.FileName, SQL, "FormCSTTurnOver")
        objMainColType = New ArrayList
        objMainlen = New ArrayList
        objMainMsg = New ArrayList
        objMainTabName = New ArrayList
        objMainColType.Add("TIN")
        objMainColType.Add("AYear")
        objMainColType.Add("TPeriod")
        objMainColType.Add("Month")
        objMainColType.Add("Quarter")
        objMainColType.Add("Char")
        ' CommCode is a column type used only by this sheet, given length 8 in the list below.
        objMainColType.Add("CommCode")
        objMainColType.Add("Number")
        objMainColType.Add("Number")
        objMainColType.Add("Number")

        objMainlen.Add("11")
        objMainlen.Add("9")
        objMainlen.Add("1")
        objMainlen.Add("2")
        objMainlen.Add("1")
        objMainlen.Add("6")
        objMainlen.Add("8")
        objMainlen.Add("6")
        objMainlen.Add("15")
        objMainlen.Add("15")

        objMainMsg.Add("Dealer TIN")
        objMainMsg.Add("Assessment Year")
        objMainMsg.Add("Tax Period")
        objMainMsg.Add("Month")
        objMainMsg.Add("Quarter")
        objMainMsg.Add("Vat/Non-Vat/Additional Tax (V/NV/AT)")
        objMainMsg.Add("Commodity Code")
        objMainMsg.Add("Tax Rate")
        objMainMsg.Add("Sale Amount")
        objMainMsg.Add("Sale Tax Amount")


        ' The first five table names here use a different naming style (DealerTin, AssYear and so
        ' on) from the other two sheets, so they must match this table's columns rather than be
        ' copied from them.
        objMainTabName.Add("DealerTin")
        objMainTabName.Add("AssYear")
        objMainTabName.Add("TaxPeriod")
        objMainTabName.Add("Month")
        objMainTabName.Add("Quarter")
        objMainTabName.Add("vat_nonvat")
        objMainTabName.Add("commodity_code")
        objMainTabName.Add("tax_rate")
        objMainTabName.Add("sale_amount")
        objMainTabName.Add("sale_tax_amount")

        ' Shown before the empty-sheet check so the "No Data Found.." message is visible.
        LinkLabel6.Visible = True
        If dt.Rows.Count = 0 Then
            LinkLabel6.Text = "No Data Found.."
            Exit Sub
        End If
        ' On failure LinkLabel6 leads to the correction grid for CSTReturn_turnover_taxable.
        If CheckValues(dt, objMainColType, objMainlen, objMainMsg, objMainTabName, "CSTReturn_turnover_taxable", Path.GetDirectoryName(OpenFileDialog1.FileName).ToString()) = False Then
            lblerr.Text = "Error Found.Please refer to error file at " + Path.GetDirectoryName(OpenFileDialog1.FileName).ToString() + "\FormCSTErrors"
            lblerr.ForeColor = System.Drawing.Color.Red
            lblerr.Visible = True
            LinkLabel6.Enabled = True
            LinkLabel6.Text = "Remove Errors"
            PB3.Visible = True
            PB3.Image = PB3.ErrorImage
        Else
            lblerr.Text = "XML Files created at " + Path.GetDirectoryName(OpenFileDialog1.FileName).ToString() + "\XML"
            lblerr.ForeColor = System.Drawing.Color.Green
            lblerr.Visible = True
            LinkLabel6.Enabled = False
            LinkLabel6.Text = "Success"
            LinkLabel6.ForeColor = System.Drawing.Color.Green

            PB3.Visible = True
        End If
    End Sub
    ''' <summary>
    ''' Opens the correction grid for the main-form sheet. It reloads the sheet rather than reusing
    ''' the checked table, so the grid shows the workbook's current contents.
    ''' </summary>
    Private Sub LinkLabel4_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel4.LinkClicked
        dt.Clear()
        dt.Dispose()
        SQL = "SELECT * FROM [FormCSTMainForm$]"
        ' The table is named "Data" here, unlike the sheet-specific name used when checking.
        dt = SqlDataFunctions.LoadData(OpenFileDialog1.FileName, SQL, "Data")
        LinkLabel4.Text = "Redirected to Remove Errors"
        ' The link is disabled instead of hidden, leaving its status text on screen.
        LinkLabel4.Enabled = False
        GridData.Show()
        ' The table name and the main form's row and column error fields are passed together, so
        ' the grid can mark the failing cells of this sheet.
        GridData.LoadDatagrid(dt, "CSTreturn_main", RowErrMainFrm, ColErrMainFrm)
    End Sub
    ''' <summary>
    ''' Same correction flow for the tax-paid sheet, hiding LinkLabel5 after the click.
    ''' </summary>
    Private Sub LinkLabel5_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel5.LinkClicked
        dt.Clear()
        dt.Dispose()
        SQL = "SELECT * FROM [FormCSTTaxPaid$]"
        dt = SqlDataFunctions.LoadData(OpenFileDialog1.FileName, SQL, "Data")
        LinkLabel5.Visible = False

        GridData.Show()
        GridData.LoadDatagrid(dt, "Form_CST_tax_paid", RowErrVatNonVat, ColErrVatNonVat)
    End Sub
    ''' <summary>
    ''' Same correction flow for the turnover sheet, using its own error row and column fields.
    ''' </summary>
    Private Sub LinkLabel6_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel6.LinkClicked
        dt.Clear()
        dt.Dispose()
        SQL = "SELECT * FROM [FormCSTTurnOver$]"
        dt = SqlDataFunctions.LoadData(OpenFileDialog1.FileName, SQL, "Data")
        LinkLabel6.Visible = False

        GridData.Show()
        GridData.LoadDatagrid(dt, "CSTReturn_turnover_taxable", RowErrTaxDtlS, ColErrTaxDtlS)
    End Sub

    ''' <summary>
    ''' Opens the correction grid for the Annexure A sheet with its own error fields and the
    ''' CSTReturn_AnnxA table name.
    ''' </summary>
    Private Sub LinkLabel2_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel2.LinkClicked
        dt.Clear()
        dt.Dispose()
        SQL = "SELECT * FROM [FormCST_AnexureA$]"
        dt = SqlDataFunctions.LoadData(OpenFileDialog1.FileName, SQL, "Data")
        LinkLabel2.Visible = False

        GridData.Show()
        GridData.LoadDatagrid(dt, "CSTReturn_AnnxA", RowErrAnnxA, ColErrAnnxA)
    End Sub

    ''' <summary>
    ''' Moves to the next tab only if ValidateExcelData accepts the XML folder beside the workbook.
    ''' Otherwise the current tab and txtXml stay as they were.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If ValidateExcelData(Trim(Path.GetDirectoryName(OpenFileDialog1.FileName).ToString + "\" + "XML")) = False Then
            Exit Sub
        End If
        txtXml.Text = Path.GetDirectoryName(OpenFileDialog1.FileName).ToString + "\" + "XML"
        ' Advances relative to the current tab rather than to a fixed index, so this button
        ' depends on its tab order.
        TabControl1.SelectTab(TabControl1.SelectedIndex + 1)
    End Sub

    ''' <summary>
    ''' Returns the MD5 digest as 32 uppercase hex characters.
    ''' </summary>
    Private Function GetMD5Hash(ByVal rawString As String) As String
        Dim objMD5 As MD5 = System.Security.Cryptography.MD5.Create()
        ' Encoding.Default is the system's ANSI code page, so text outside plain ASCII can produce
        ' different bytes, and a different hash, on machines with other code pages.
        Dim buffer As Byte() = Encoding.Default.GetBytes(rawString)
        ' BitConverter gives pairs joined by dashes, such as "9E-10-7D...": 16 bytes become 47
        ' characters, and 32 once the dashes are removed.
        Dim result As String = BitConverter.ToString(objMD5.ComputeHash(buffer))
        Return result.Replace("-", String.Empty)
    End Function
    ''' <summary>
    ''' Returns a value from min up to but not including max. For example, RandomNumber(1, 10) can
    ''' yield 1 to 9. Random.Next throws if min is greater than max.
    ''' </summary>
    Private Function RandomNumber(ByVal min As Integer, ByVal max As Integer) As Integer
        Dim random As Random = New Random()
        Return random.Next(min, max)
    End Function


    ''' <summary>
    ''' Lets the user choose the XML folder by hand. Cancelling the dialog leaves txtXml unchanged.
    ''' </summary>
    Private Sub btnBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBrowse.Click
        OpenFolder.RootFolder = Environment.SpecialFolder.Desktop
        If OpenFolder.ShowDialog() = DialogResult.OK Then
            txtXml.Text = OpenFolder.SelectedPath
        End If
    End Sub
    ''' <summary>
    ''' Returns True only when a request to the configured InternetCheckUrl answers with status 200.
    ''' Any other outcome gives False.
    ''' </summary>
    Public Function GotInternet() As Boolean
        Dim flag As Boolean = False
        Try

            Dim iNetRequest As HttpWebRequest = DirectCast(WebRequest.Create(My.Settings.InternetCheckUrl), HttpWebRequest)

            ' GetResponse throws a WebException for error statuses such as 404 or 500, and for
            ' unreachable hosts. Both land in the Catch blocks below as False.
            Dim iNetResponse As HttpWebResponse = DirectCast(iNetRequest.GetResponse(), HttpWebResponse)

            iNetRequest.Abort()
            ' A successful status other than 200, such as 204, still leaves the flag False.
            If iNetResponse.StatusCode = HttpStatusCode.OK Then
                flag = True
            End If
        Catch wx As WebException

            flag = False
        Catch ex As Exception

            ' Any other failure, such as an invalid URL in the settings, also reports no
            ' connection rather than propagating.
            flag = False
        End Try
        Return flag
    End Function

    ''' <summary>
    ''' Sets up the form: the correction links start disabled until a check reports errors, and the
    ''' certificate lists and year lists are filled.
    ''' </summary>
    Private Sub MenuPage_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try

            ' These links are enabled only by check handlers that find errors, so the user cannot
            ' open a correction grid before checking.
            LinkLabel4.Enabled = False
            LinkLabel5.Enabled = False
            LinkLabel6.Enabled = False
            LinkLabel2.Enabled = False
            LinkLabel3.Enabled = False
            LinkLabel8.Enabled = False
            Combo_month.SelectedIndex = 0
            ComboBox4.Items.Clear()
            ' GetCertificateItems is called separately for each combo box, so the lists are filled
            ' independently. Each one shows the Text member and returns the Value member.
            ComboBox4.DataSource = GetCertificateItems()
            ComboBox4.DisplayMember = "Text"
            ComboBox4.ValueMember = "Value"

            CMBNew_DigiSign.Items.Clear()
            CMBNew_DigiSign.DataSource = GetCertificateItems()
            CMBNew_DigiSign.DisplayMember = "Text"
            CMBNew_DigiSign.ValueMember = "Value"

            CmbPendingDigiSign.Items.Clear()
            CmbPendingDigiSign.DataSource = GetCertificateItems()
            CmbPendingDigiSign.DisplayMember = "Text"
            CmbPendingDigiSign.ValueMember = "Value"


            ' The signing, month and quarter selectors start disabled. The handlers that enable
            ' them are not in this file.
            CMBNew_DigiSign.Enabled = False
            CmbPendingDigiSign.Enabled = False
            Combo_month.Enabled = False
            Combo_quarter.Enabled = False
            Combo_month.SelectedIndex = 0
            Combo_quarter.SelectedIndex = 0
            ddlFinYr.Items.Clear()

            ' The year list runs backwards from next year to five years ago. If the current year
            ' is Y, the seven entries go from "Y-(Y+1)" down to "(Y-6)-(Y-5)".
            Dim fromYr As Integer = Date.Now.Year + 1
            Dim toYr As Integer = Date.Now.Year - 5

            For i As Integer = fromYr To toYr Step -1
                ddlFinYr.Items.Add(CStr(i - 1) + "-" + CStr(i))
            Next
            ' Index 1 selects "(Y-1)-Y", the year pair ending in the current year.
            ddlFinYr.SelectedIndex = 1

            ddlZeroR_Digisign.Items.Clear()
            ddlZeroR_Digisign.DataSource = GetCertificateItems()
            ddlZeroR_Digisign.DisplayMember = "Text"
            ddlZeroR_Digisign.ValueMember = "Value"
            ddlZeroR_Digisign.Enabled = False

            FC_ComboAssYear.Items.Clear()

            ' Builds the same seven year pairs for FC_ComboAssYear, again defaulting to the pair
            ' ending in the current year.
            Dim fromYr1 As Integer = Date.Now.Year + 1
            Dim toYr1 As Integer = Date.Now.Year - 5

            For i1 As Integer = fromYr1 To toYr1 Step -1
                FC_ComboAssYear.Items.Add(CStr(i1 - 1) + "-" + CStr(i1))
            Next

            FC_ComboAssYear.SelectedIndex = 1
            FC_ComboMonth.Enabled = False
            FC_ComboQuarter.Enabled = False


            FC_ComboMonth.SelectedIndex = 0
            FC_ComboQuarter.SelectedIndex = 0


        Catch ex As Exception
            ' Any failure stops the rest of the setup, so combo boxes after the failing step keep
            ' their designer defaults.
            MsgBox(ex.Message)
            Exit Sub

        End Try


    End Sub
End Class
