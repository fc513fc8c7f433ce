Imports ReturnFormCST

''' <summary>
''' The tab "Validate Excel and Create ZIP": each sheet's link on the sample, a bad copy and an
''' empty copy of the workbook.
''' </summary>
Public Class SheetTests
    ''' <summary>
    ''' Each entry holds four things: the link that checks a sheet, the name of the status LinkLabel
    ''' that reports the result, the base name of the sheet's XML, ZIP and error files, and the
    ''' handler that opens its grid. BadCellsGiveAnErrorFileAndTheGrid pairs Expected with this
    ''' table by index, so the order matters.
    ''' </summary>
    Private Shared ReadOnly Sheets As (Link As String, Status As String, Name As String, Grid As String)() = {
        ("lnkMainform", "LinkLabel4", "FormCSTMainForm", "LinkLabel4_LinkClicked"),
        ("lnkVatNonVat", "LinkLabel5", "FormCSTTaxPaid", "LinkLabel5_LinkClicked"),
        ("lnkTaxDtlS", "LinkLabel6", "FormCSTTurnOver", "LinkLabel6_LinkClicked"),
        ("lnkAnxA", "LinkLabel2", "FormCST_AnnexureA", "LinkLabel2_LinkClicked"),
        ("lnkAnxB", "LinkLabel3", "FormCST_AnnexureB", "LinkLabel3_LinkClicked_1"),
        ("lnkListOfISales", "LinkLabel8", "FormCST_ListofInterstateSales", "LinkLabel8_LinkClicked")}

    ''' <summary>
    ''' The workbook is copied before OnUi, into a folder of its own. Setting
    ''' OpenFileDialog1.FileName lets the link handlers read the book without showing a dialog. The
    ''' folder returned is where the XML, ZIP and FormCSTErrors subfolders are expected.
    ''' </summary>
    Private Shared Function Checked(ByVal Kind As String, ByVal Act As Action(Of MenuPage, String)) As String
        Dim Book As String = Workbook(Kind)
        OnUi(Sub()
                 Using Window As New MenuPage()
                     Window.OpenFileDialog1.FileName = Book
                     Act(Window, Book)
                 End Using
             End Sub)
        Return Path.GetDirectoryName(Book)
    End Function

    ''' <summary>
    ''' Status labels are read from non-public fields named "_" plus the label's name, for example
    ''' "_LinkLabel4".
    ''' </summary>
    Private Shared Function Status(ByVal Window As MenuPage, ByVal Name As String) As LinkLabel
        Return CType(GetType(MenuPage).GetField("_" & Name, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(Window), LinkLabel)
    End Function

    <Fact>
    Public Sub GoodSheetsGiveXmlAndZip()
        Dim Folder As String = Checked("good", Sub(Window, Book)
                                                   For Each Sheet In Sheets
                                                       Click(Window, Sheet.Link & "_LinkClicked")
                                                       Assert.Equal("Success", Status(Window, Sheet.Status).Text)
                                                       ' Success is also signalled by lblerr turning green
                                                       ' after each sheet.
                                                       Assert.Equal(Color.Green, Window.lblerr.ForeColor)
                                                   Next
                                               End Sub)
        For Each Sheet In Sheets
            ' The sheet's base name gives each path; for example, FormCSTMainForm must give
            ' XML/FormCSTMainForm.xml and ZIP/FormCSTMainForm.zip, with no
            ' FormCSTErrors/FormCSTMainForm.txt.
            Assert.True(File.Exists(Path.Combine(Folder, "XML", Sheet.Name & ".xml")), Sheet.Name)
            Assert.True(File.Exists(Path.Combine(Folder, "ZIP", Sheet.Name & ".zip")), Sheet.Name)
            Assert.False(File.Exists(Path.Combine(Folder, "FormCSTErrors", Sheet.Name & ".txt")), Sheet.Name)
        Next
        Dim Main As New Xml.XmlDocument
        Main.Load(Path.Combine(Folder, "XML", "FormCSTMainForm.xml"))
        ' The TIN must keep its leading zero, and tax payable must be written with two decimals.
        Assert.Equal("09876543210", Main.SelectSingleNode("/CSTreturn_main/Record/tin").InnerText)
        Assert.Equal("400.00", Main.SelectSingleNode("/CSTreturn_main/Record/tax_payable").InnerText)
    End Sub

    <Fact>
    Public Sub BadCellsGiveAnErrorFileAndTheGrid()
        Dim Expected As (Line As Integer, Message As String, Row As Integer, Column As Integer)() = {
            (14, "Gross Turn Over Must be Numeric.", 12, 1),
            (2, "Date Must be in dd/mm/yyyy format.", 0, 10),
            (3, "Length of Commodity Code Must be 8.", 1, 6),
            (2, "Name Of Purchasing Dealer should not contain special characters.", 0, 5),
            (2, "Quantity Must be Numeric.", 0, 16),
            (3, "Sales value of goods cannot be Negative", 1, 10)}
        Dim Folder As String = Checked("bad", Sub(Window, Book)
                                                  ' The window is shown here because the grid links
                                                  ' open another form over it.
                                                  ShowOn(Window, "D", Window.TabPage1)
                                                  For i As Integer = 0 To Sheets.Length - 1
                                                      Click(Window, Sheets(i).Link & "_LinkClicked")
                                                      Assert.Equal("Remove Errors", Status(Window, Sheets(i).Status).Text)
                                                      Assert.Equal(Color.Red, Window.lblerr.ForeColor)
                                                      ' The link opens the grid with this sheet's failing cell in red.
                                                      Click(Window, Sheets(i).Grid)
                                                      ' The grid is the project's default GridData
                                                      ' instance, shared by every sheet in this loop.
                                                      Dim Grid As DataGridView = Global.ReturnFormCST.My.MyProject.Forms.GridData.DataGridView1
                                                      Assert.Equal(Color.Red, Grid.Rows(Expected(i).Row).Cells(Expected(i).Column).Style.BackColor)
                                                      ' Exactly one red cell may exist in the whole grid,
                                                      ' so the highlight from an earlier sheet must not
                                                      ' linger.
                                                      Assert.Equal(1, Grid.Rows.Cast(Of DataGridViewRow)().Sum(Function(Row) Row.Cells.Cast(Of DataGridViewCell)().Count(Function(Cell) Cell.Style.BackColor = Color.Red)))
                                                      ' Checked again, the sheet's link is shown again to reopen the grid.
                                                      Click(Window, Sheets(i).Link & "_LinkClicked")
                                                      ' Both Visible and Enabled must be true after a
                                                      ' second check, or the grid could not be reopened
                                                      ' from the link.
                                                      Assert.True(Status(Window, Sheets(i).Status).Visible And Status(Window, Sheets(i).Status).Enabled, Sheets(i).Status)
                                                  Next
                                              End Sub)
        For i As Integer = 0 To Sheets.Length - 1
            ' A failing sheet must produce no XML, and its error text must carry both the line
            ' number and the message.
            Assert.False(File.Exists(Path.Combine(Folder, "XML", Sheets(i).Name & ".xml")), Sheets(i).Name)
            Dim Errors As String = File.ReadAllText(Path.Combine(Folder, "FormCSTErrors", Sheets(i).Name & ".txt"))
            Assert.Contains("Errors in Line Number : " & Expected(i).Line, Errors)
            Assert.Contains(Expected(i).Message, Errors)
        Next
    End Sub

    ''' <summary>
    ''' The sample saved as FormCST.xlsx, and a copy whose TIN cells hold the dealer's TIN without
    ''' its leading zero.
    ''' </summary>
    <Theory>
    <InlineData("xlsx")>
    <InlineData("tin10")>
    Public Sub OtherFormsOfTheSampleAreGoodToo(ByVal Kind As String)
        ' The .xlsx copy and the ten-digit-TIN copy must both pass every sheet without a single
        ' message box.
        Checked(Kind, Sub(Window, Book)
                          For Each Sheet In Sheets
                              Assert.Empty(Answering(Sub() Click(Window, Sheet.Link & "_LinkClicked")))
                              Assert.Equal("Success", Status(Window, Sheet.Status).Text)
                          Next
                      End Sub)
    End Sub

    <Fact>
    Public Sub AnEmptySheetSaysNoDataOnItsOwnLink()
        Dim Folder As String = Checked("empty", Sub(Window, Book)
                                                    For Each Each_ In Sheets
                                                        Dim Sheet = Each_
                                                        ' Every status text is captured before the click.
                                                        ' Afterwards all other links must read exactly as
                                                        ' before, so "No Data" appears only on the sheet
                                                        ' just checked.
                                                        Dim Before As String() = Sheets.Select(Function(Other) Status(Window, Other.Status).Text).ToArray()
                                                        Click(Window, Sheet.Link & "_LinkClicked")
                                                        Assert.StartsWith("No Data", Status(Window, Sheet.Status).Text)
                                                        ' The index overload of Where pairs each captured
                                                        ' text with Sheets(i), which drops the current sheet
                                                        ' from the list of texts taken before the click.
                                                        Assert.Equal(Before.Where(Function(Text, i) Sheets(i).Status <> Sheet.Status), Sheets.Where(Function(Other) Other.Status <> Sheet.Status).Select(Function(Other) Status(Window, Other.Status).Text))
                                                    Next
                                                End Sub)
        ' Directory.GetFiles throws when a folder is missing, so the empty sheets must still
        ' create the XML and FormCSTErrors folders, only leaving them empty.
        Assert.Empty(Directory.GetFiles(Path.Combine(Folder, "XML")))
        Assert.Empty(Directory.GetFiles(Path.Combine(Folder, "FormCSTErrors")))
    End Sub

    <Fact>
    Public Sub OnlyAWorkbookNamedFormCSTIsChecked()
        Dim Book As String = Workbook()
        Dim Other As String = Path.Combine(Path.GetDirectoryName(Book), "Other.xls")
        ' Moving the copy renames it, so the folder holds only Other.xls and no FormCST workbook.
        File.Move(Book, Other)
        OnUi(Sub()
                 Using Window As New MenuPage()
                     Window.OpenFileDialog1.FileName = Other
                     ' A workbook under any other name is refused with a single message box.
                     Assert.Equal({"Sorry, Incorrect file selected"}, Answering(Sub() Click(Window, "lnkMainform_LinkClicked")))
                 End Using
             End Sub)
        ' The refusal must happen before any output folder is created.
        Assert.False(Directory.Exists(Path.Combine(Path.GetDirectoryName(Book), "XML")))
    End Sub

    <Fact>
    Public Sub Button1CrossChecksTheXmlFolderAndMovesOn()
        Dim Folder As String = Checked("good", Sub(Window, Book)
                                                   Window.SetUserType("D")
                                                   For Each Sheet In Sheets
                                                       Click(Window, Sheet.Link & "_LinkClicked")
                                                   Next
                                                   ' After all sheets are checked, Button1 is expected
                                                   ' to copy the workbook's XML folder into the upload
                                                   ' tab and switch to it.
                                                   Click(Window, "Button1_Click")
                                                   ' The expected value joins the folder and "XML" with
                                                   ' a backslash literal, not Path.Combine.
                                                   Assert.Equal(Path.GetDirectoryName(Book) & "\XML", Window.txtXml.Text)
                                                   Assert.Same(Window.TabPage2, Window.TabControl1.SelectedTab)
                                               End Sub)
    End Sub

    <Fact>
    Public Sub ValidateExcelDataNeedsTheMainFormAndMatchingHeaders()
        ' The folder starts empty, so ValidateExcelData finds no main form at all.
        Dim Folder As String = Path.Combine(Path.GetTempPath(), "formcst-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(Folder)
        Dim Messages As List(Of String) = Nothing
        ' ValidateExcelData shows message boxes, so it runs on the windows' thread inside
        ' Answering.
        OnUi(Sub() Messages = Answering(Sub() Assert.False(Validate.ValidateExcelData(Folder))))
        Assert.Contains(">> Main Form is Mandatory to upload", Messages(0))

        ' The main form and TaxPaid agree in TIN, year, period, month and quarter, while AnnexureA
        ' gives Month 5 against the main form's month1 of 4.
        File.WriteAllText(Path.Combine(Folder, "FormCSTMainForm.xml"), "<CSTreturn_main><Record><tin>09876543210</tin><assessment_year>2025-2026</assessment_year><tax_period>2</tax_period><month1>4</month1><quarter>0</quarter></Record></CSTreturn_main>")
        File.WriteAllText(Path.Combine(Folder, "FormCSTTaxPaid.xml"), "<Form_CST_tax_paid><Record><tin>09876543210</tin><assessment_year>2025-2026</assessment_year><tax_period>2</tax_period><month1>4</month1><quarter>0</quarter></Record></Form_CST_tax_paid>")
        File.WriteAllText(Path.Combine(Folder, "FormCST_AnnexureA.xml"), "<CSTReturn_AnnxA><Record><DealerTin>09876543210</DealerTin><AssYear>2025-2026</AssYear><TaxPeriod>2</TaxPeriod><Month>5</Month><Quarter>0</Quarter></Record></CSTReturn_AnnxA>")
        OnUi(Sub() Messages = Answering(Sub() Assert.False(Validate.ValidateExcelData(Folder))))
        ' Single() also requires that exactly one message box was shown. It must name the TurnOver
        ' sheet and must not mention TaxPaid.
        Assert.DoesNotContain("TaxPaid Sheet", Messages.Single())
        Assert.Contains("in Form CST TurnOver Sheet does not Match with Main Form.", Messages.Single())
    End Sub
    <Fact>
    Public Sub TheOpenGridTakesANarrowerSheet()
        Checked("bad", Sub(Window, Book)
                           Window.Show()
                           ' AnnexureA and the main form are both checked before any grid opens,
                           ' so both sheets' errors exist.
                           Click(Window, "lnkAnxA_LinkClicked")
                           Click(Window, "lnkMainform_LinkClicked")
                           Click(Window, "LinkLabel2_LinkClicked")
                           Application.DoEvents()
                           Dim Grid As DataGridView = Global.ReturnFormCST.My.MyProject.Forms.GridData.DataGridView1
                           ' The current cell is placed in column 24, beyond the three columns the
                           ' main form's grid will have.
                           Grid.CurrentCell = Grid.Rows(0).Cells(24)
                           Application.DoEvents()
                           Click(Window, "LinkLabel4_LinkClicked")
                           Application.DoEvents()
                           ' Opening the main form's grid must replace the wider AnnexureA table
                           ' in the same grid despite that current cell. The red cell at row 12,
                           ' column 1 matches the main form's entry in Expected.
                           Assert.Equal(3, Grid.ColumnCount)
                           Assert.Equal(Color.Red, Grid.Rows(12).Cells(1).Style.BackColor)
                           ' The shared GridData form is closed so that later tests do not find it
                           ' open.
                           Global.ReturnFormCST.My.MyProject.Forms.GridData.Close()
                       End Sub)
    End Sub
    <Fact>
    Public Sub TheDialogsPickTheWorkbookAndTheXmlFolder()
        Dim Book As String = Workbook()
        OnUi(Sub()
                 Using Window As New MenuPage()
                     ' Confirming types Book into the file dialog and presses its OK or Open
                     ' button. The test expects the full path in TextBox1 and its folder in
                     ' Validate.DIRName.
                     Confirming(Sub() Click(Window, "LinkLabel1_LinkClicked"), Book)
                     Assert.Equal(Book, Window.TextBox1.Text)
                     Assert.Equal(Path.GetDirectoryName(Book), Validate.DIRName)
                     ' The folder dialogs are preset, so pressing OK returns that path unchanged.
                     Window.OpenFolder.SelectedPath = Path.GetDirectoryName(Book)
                     Confirming(Sub() Click(Window, "btnBrowse_Click"))
                     Assert.Equal(Path.GetDirectoryName(Book), Window.txtXml.Text)
                     ' GetTempPath ends in "/", so it is trimmed for both the preset and the
                     ' expected text.
                     Window.FolderBrowserDialog1.SelectedPath = Path.GetTempPath().TrimEnd("/"c)
                     Confirming(Sub() Click(Window, "Button3_Click"))
                     Assert.Equal(Path.GetTempPath().TrimEnd("/"c), Window.txtXMLFold.Text)
                 End Using
             End Sub)
    End Sub
End Class
