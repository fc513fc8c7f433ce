Imports System.IO
Imports System.Data.OleDb
Imports System.Xml
Imports Ionic.Zip

''' <summary>
''' All state is module-level and shared, so only one driver run can use XMLFile, ErrorFile and the
''' path fields at a time.
''' </summary>
Module Validate
    ''' <summary>
    ''' Scratch buffer shared by every Func* validator. Each one resets it to "" on entry and
    ''' returns it, so a result must be consumed before the next validator runs.
    ''' </summary>
    Dim FuncError As String
    ''' <summary>
    ''' Holds the messages for the cell being checked. The drivers reset it per cell and append
    ''' validator results to it; OpenRootTag also appends to it.
    ''' </summary>
    Dim ErrorMessage As String
    Dim ExcelValue As String
    ''' <summary>
    ''' TinGlobal through QuarterGlobal hold the sheet's key fields. The drivers set them before
    ''' validating, and FuncTin, FuncSTin, FuncYear, FuncPeriod, FuncMonth and FuncQuarter compare
    ''' values against them.
    ''' </summary>
    Public TinGlobal As String
    Public YearGlobal As String
    Public PeriodGlobal As String
    Public MonthGlobal As String
    Public QuarterGlobal As String
    Public Filename As String
    Public XMLFileName1 As String
    Public XMLFileName2 As String
    Public path1 As String
    Public ZIPXMLName As String
    ''' <summary>
    ''' Must hold a FileSystemObject before any driver runs. Each driver sets it to Nothing when it
    ''' finishes, so a caller has to assign a new one before the next driver call.
    ''' </summary>
    Public fso1 As Scripting.FileSystemObject
    ''' <summary>
    ''' Shared writer used by the drivers and by GenerateXML, OpenRootTag and CloseRootTag. It is
    ''' only open between a driver's CreateTextFile and its Close.
    ''' </summary>
    Public XMLFile As Scripting.TextStream
    Dim ErrorFile As Scripting.TextStream
    Public FolderCHK As String
    Public XMLFolderPath As String
    Public ProcessCount As Integer
    Public ChkInstance As Boolean
    Public DIRName As String

    ''' <summary>
    ''' ErrorFilePath and XmlFilePath are set by the last driver to run. That driver uses them at
    ''' its end to delete whichever of the two files is not kept.
    ''' </summary>
    Private ErrorFilePath As String
    Private XmlFilePath As String
    Public RowErrTaxDtlS As ArrayList = New ArrayList() 'RowErrTaxDtlS Stores error while generation of XML Form CST Turnover sheet
    ''' <summary>
    ''' Each RowErr* list is paired with the ColErr* list that has the same suffix. Both get an
    ''' entry in the same step, so element i of the two lists together names one failing cell (table
    ''' row index, column index). This module only appends to them.
    ''' </summary>
    Public RowErrTaxDtlP As ArrayList = New ArrayList()
    Public RowErrAnnxA As ArrayList = New ArrayList()
    Public RowErrAnnxA1 As ArrayList = New ArrayList()
    Public RowErrAnnxA2 As ArrayList = New ArrayList()
    Public RowErrAnnxB As ArrayList = New ArrayList()
    Public RowErrAnnxB1 As ArrayList = New ArrayList()
    Public RowErrAnnxC As ArrayList = New ArrayList()
    Public RowErrcommAgent As ArrayList = New ArrayList()
    Public RowErrMainFrm As ArrayList = New ArrayList()
    Public RowErrVatNonVat As ArrayList = New ArrayList()
    Public RowErrBankDtl As ArrayList = New ArrayList()
    Public RowErrISSales As ArrayList = New ArrayList()

    Public ColErrTaxDtlS As ArrayList = New ArrayList() 'ColErrTaxDtlS Stores the column number of error while generation of XML Form CST Turnover sheet
    Public ColErrTaxDtlP As ArrayList = New ArrayList()
    Public ColErrAnnxA As ArrayList = New ArrayList()
    Public ColErrAnnxA1 As ArrayList = New ArrayList()
    Public ColErrAnnxA2 As ArrayList = New ArrayList()
    Public ColErrAnnxB As ArrayList = New ArrayList()
    Public ColErrAnnxB1 As ArrayList = New ArrayList()
    Public ColErrAnnxC As ArrayList = New ArrayList()
    Public ColErrcommAgent As ArrayList = New ArrayList()
    Public ColErrMainFrm As ArrayList = New ArrayList()
    Public ColErrVatNonVat As ArrayList = New ArrayList()
    Public ColErrBankDtl As ArrayList = New ArrayList()
    Public ColErrISSales As ArrayList = New ArrayList()

    ''' <summary>
    ''' Validates a sheet where each DataTable row is one record and column i is described by entry
    ''' i of ColumnType, ColumnLength, ColumnName and ColumnXmlTag. All four lists and the table
    ''' need at least ColumnType.Count columns. Returns True and zips the XML when no cell fails,
    ''' and False when any cell fails. With zero rows nothing is written and the function ends
    ''' without a Return, so it yields False.
    ''' </summary>
    Public Function CheckValues(ByVal DTab As DataTable, ByVal ColumnType As ArrayList, ByVal ColumnLength As ArrayList, ByVal ColumnName As ArrayList, ByVal ColumnXmlTag As ArrayList, ByVal XMLRootTag As String, ByVal DirectoryName As String) As Boolean
        Dim ChkError As Boolean = False
        Dim DataRowCnt As Integer
        Dim ColumnCnt As Integer
        Dim DataColValue As String
        Dim ChkErrorDisp As Boolean
        If DTab.Rows.Count > 0 Then
            ' The root tag picks the output file names, and it must be one of these six tags,
            ' because XMLFile and ErrorFile are only opened inside the cases. CreateTextFile with
            ' True overwrites files left by an earlier run.
            Select Case XMLRootTag
                Case "CSTreturn_main"
                    ErrorFilePath = DirectoryName & "\FormCSTErrors\FormCSTMainForm.txt"
                    XmlFilePath = DirectoryName & "\XML\FormCSTMainForm.xml"
                    XMLFile = fso1.CreateTextFile(XmlFilePath, True)
                    ErrorFile = fso1.CreateTextFile(ErrorFilePath, True)
                Case "Form_CST_tax_paid"
                    ErrorFilePath = DirectoryName & "\FormCSTErrors\FormCSTTaxPaid.txt"
                    XmlFilePath = DirectoryName & "\XML\FormCSTTaxPaid.xml"
                    XMLFile = fso1.CreateTextFile(XmlFilePath, True)
                    ErrorFile = fso1.CreateTextFile(ErrorFilePath, True)
                Case "CSTReturn_turnover_taxable"
                    ErrorFilePath = DirectoryName & "\FormCSTErrors\FormCSTTurnOver.txt"
                    XmlFilePath = DirectoryName & "\XML\FormCSTTurnOver.xml"
                    XMLFile = fso1.CreateTextFile(XmlFilePath, True)
                    ErrorFile = fso1.CreateTextFile(ErrorFilePath, True)
                Case "CSTReturn_AnnxA"
                    ErrorFilePath = DirectoryName & "\FormCSTErrors\FormCST_AnnexureA.txt"
                    XmlFilePath = DirectoryName & "\XML\FormCST_AnnexureA.xml"
                    XMLFile = fso1.CreateTextFile(XmlFilePath, True)
                    ErrorFile = fso1.CreateTextFile(ErrorFilePath, True)
                Case "CSTReturn_AnnxB"
                    ErrorFilePath = DirectoryName & "\FormCSTErrors\FormCST_AnnexureB.txt"
                    XmlFilePath = DirectoryName & "\XML\FormCST_AnnexureB.xml"
                    XMLFile = fso1.CreateTextFile(XmlFilePath, True)
                    ErrorFile = fso1.CreateTextFile(ErrorFilePath, True)
                Case "FormCST_ListofInterstateSales"
                    ErrorFilePath = DirectoryName & "\FormCSTErrors\FormCST_ListofInterstateSales.txt"
                    XmlFilePath = DirectoryName & "\XML\FormCST_ListofInterstateSales.xml"
                    XMLFile = fso1.CreateTextFile(XmlFilePath, True)
                    ErrorFile = fso1.CreateTextFile(ErrorFilePath, True)
            End Select
            ' The declaration and the root element are written before the loop, and each table row
            ' becomes one Record element inside the root.
            XMLFile.WriteLine("<?xml version='1.0'?>")
            XMLFile.WriteLine("<" & XMLRootTag & ">")
            For DataRowCnt = 0 To DTab.Rows.Count - 1
                ' Reset per row, so the line-number heading is written once per row however many
                ' of that row's cells fail.
                ChkErrorDisp = False
                XMLFile.WriteLine("<Record>")
                For ColumnCnt = 0 To ColumnType.Count - 1
                    DataColValue = String.Empty
                    ErrorMessage = String.Empty
                    ' On row 0 the globals are read from the first five columns, before column 0's
                    ' validator runs. Rows after 0 are then compared against row 0's key values.
                    ' This assumes the first five columns are TIN, year, period, month and
                    ' quarter, in that order.
                    If DataRowCnt = 0 Then
                        TinGlobal = Trim(IIf(IsDBNull(DTab.Rows(0).Item(0)) = True, "", DTab.Rows(0).Item(0)))
                        YearGlobal = Trim(IIf(IsDBNull(DTab.Rows(0).Item(1)) = True, "", DTab.Rows(0).Item(1)))
                        PeriodGlobal = Trim(IIf(IsDBNull(DTab.Rows(0).Item(2)) = True, "", DTab.Rows(0).Item(2)))
                        MonthGlobal = Trim(IIf(IsDBNull(DTab.Rows(0).Item(3)) = True, "", DTab.Rows(0).Item(3)))
                        QuarterGlobal = Trim(IIf(IsDBNull(DTab.Rows(0).Item(4)) = True, "", DTab.Rows(0).Item(4)))
                        ' A 10-character TIN that does not start with "0" gets one prepended; for
                        ' example "1234567890" becomes "01234567890". This is why FuncTin also
                        ' accepts "0" & value as a match. A value already starting with "0", or of
                        ' any other length, is left as it is.
                        If Not (Mid(TinGlobal, 1, 1) = "0") And Len(TinGlobal) = 10 Then TinGlobal = "0" & TinGlobal
                    End If
                    ' DBNull becomes "" and the value is trimmed, so an empty cell reaches its
                    ' validator as "" and gets the "cannot be Blank" message.
                    DataColValue = Trim(IIf(IsDBNull(DTab.Rows(DataRowCnt).Item(ColumnCnt)) = True, "", DTab.Rows(DataRowCnt).Item(ColumnCnt)))
                    ' Each type is tested with its own If, so a column runs only the validator for
                    ' its exact type string. A type string not listed here runs no check, and the
                    ' value is just written to the XML.
                    If ColumnType(ColumnCnt) = "TIN" Then
                        ErrorMessage = ErrorMessage & Validate.FuncTin(DataColValue, ColumnLength(ColumnCnt), ColumnName(ColumnCnt))
                    End If
                    If ColumnType(ColumnCnt) = "AYear" Then
                        ErrorMessage = ErrorMessage & Validate.FuncYear(DataColValue, ColumnLength(ColumnCnt), ColumnName(ColumnCnt))
                    End If
                    If ColumnType(ColumnCnt) = "TPeriod" Then
                        ErrorMessage = ErrorMessage & Validate.FuncPeriod(DataColValue, ColumnLength(ColumnCnt), ColumnName(ColumnCnt))
                    End If
                    If ColumnType(ColumnCnt) = "Month" Then
                        ErrorMessage = ErrorMessage & Validate.FuncMonth(DataColValue, ColumnLength(ColumnCnt), ColumnName(ColumnCnt))
                    End If
                    If ColumnType(ColumnCnt) = "Quarter" Then
                        ErrorMessage = ErrorMessage & Validate.FuncQuarter(DataColValue, ColumnLength(ColumnCnt), ColumnName(ColumnCnt))
                    End If
                    If ColumnType(ColumnCnt) = "Date" Then
                        ErrorMessage = ErrorMessage & Validate.FuncDate(DataColValue, ColumnLength(ColumnCnt), ColumnName(ColumnCnt))
                    End If
                    If ColumnType(ColumnCnt) = "Char" Then
                        ErrorMessage = ErrorMessage & Validate.FuncCharChk(DataColValue, ColumnLength(ColumnCnt), ColumnName(ColumnCnt))
                    End If
                    If ColumnType(ColumnCnt) = "Number" Then
                        ErrorMessage = ErrorMessage & Validate.FuncNumericChkWithMaxLen(DataColValue, ColumnLength(ColumnCnt), ColumnName(ColumnCnt))
                    End If
                    If ColumnType(ColumnCnt) = "NegNumber" Then
                        ErrorMessage = ErrorMessage & Validate.FuncWithNegValues(DataColValue, ColumnLength(ColumnCnt), ColumnName(ColumnCnt))
                    End If
                    If ColumnType(ColumnCnt) = "NumberWithFixLen" Then
                        ErrorMessage = ErrorMessage & Validate.FuncNumericChkWithFixLen(DataColValue, ColumnLength(ColumnCnt), ColumnName(ColumnCnt))
                    End If
                    If ColumnType(ColumnCnt) = "AnnexureType" Then
                        ErrorMessage = ErrorMessage & Validate.FuncAnnexureTypeAB(DataColValue, ColumnLength(ColumnCnt), ColumnName(ColumnCnt))
                    End If
                    If ColumnType(ColumnCnt) = "SaleOrPurchase" Then
                        ErrorMessage = ErrorMessage & Validate.FuncSaleOrPurchase(DataColValue, ColumnLength(ColumnCnt), ColumnName(ColumnCnt))
                    End If
                    If ColumnType(ColumnCnt) = "CommCode" Then
                        ErrorMessage = ErrorMessage & Validate.FuncCommCode(DataColValue, ColumnLength(ColumnCnt), ColumnName(ColumnCnt))
                    End If

                    If ColumnType(ColumnCnt) = "Type" Then
                        ErrorMessage = ErrorMessage & Validate.FuncType(DataColValue, ColumnLength(ColumnCnt), ColumnName(ColumnCnt))
                    End If

                    ' An element is written only when the column has a name. Unnamed columns are
                    ' still validated. A failing value is still written, because the whole XML
                    ' file is deleted at the end if any cell failed.
                    If (Not (ColumnName(ColumnCnt) = String.Empty)) Then
                        XMLFile.WriteLine("<" & ColumnXmlTag(ColumnCnt) & ">" & System.Security.SecurityElement.Escape(DataColValue) & "</" & ColumnXmlTag(ColumnCnt) & ">")
                    End If
                    If Not String.IsNullOrEmpty(ErrorMessage) Then
                        If Not ChkErrorDisp Then
                            ErrorFile.WriteLine("Errors in Line Number : " & DataRowCnt + 2 & vbCrLf)
                            ChkErrorDisp = True
                        End If
                        ErrorFile.WriteLine("   " & ErrorMessage)
                        ChkError = True
                        ' Stores the failing cell's table row and column in the list pair for this
                        ' sheet, using the same tag-to-sheet mapping as the file selection above.
                        Select Case XMLRootTag
                            Case "CSTreturn_main"
                                RowErrMainFrm.Add(DataRowCnt)
                                ColErrMainFrm.Add(ColumnCnt)
                            Case "Form_CST_tax_paid"
                                RowErrVatNonVat.Add(DataRowCnt)
                                ColErrVatNonVat.Add(ColumnCnt)
                            Case "CSTReturn_turnover_taxable"
                                RowErrTaxDtlS.Add(DataRowCnt)
                                ColErrTaxDtlS.Add(ColumnCnt)
                            Case "CSTReturn_AnnxA"
                                RowErrAnnxA.Add(DataRowCnt)
                                ColErrAnnxA.Add(ColumnCnt)
                            Case "CSTReturn_AnnxB"
                                RowErrAnnxB.Add(DataRowCnt)
                                ColErrAnnxB.Add(ColumnCnt)
                            Case "FormCST_ListofInterstateSales"
                                RowErrISSales.Add(DataRowCnt)
                                ColErrISSales.Add(ColumnCnt)
                        End Select
                    End If
                Next
                XMLFile.WriteLine("</Record>")
            Next
            XMLFile.WriteLine("</" & XMLRootTag & ">")
            ' Both files are closed before either is deleted. fso1 is cleared here, so it must be
            ' reassigned before any driver is called again.
            Validate.fso1 = Nothing
            XMLFile.Close()
            ErrorFile.Close()
            Validate.XMLFile = Nothing
            Validate.ErrorFile = Nothing
            ' On failure the XML is deleted and the error file is kept for the user. ChkError is
            ' True when at least one cell in any row produced a message.
            If ChkError Then
                Kill(XmlFilePath)

                Return False
            Else
                Kill(ErrorFilePath)
                ' The ZIP takes the XML's base name; for example FormCSTTaxPaid.xml becomes
                ' ZIP\FormCSTTaxPaid.zip. The plain XML file stays in the XML folder.
                CreateZipFile(DirectoryName & "\ZIP\", System.IO.Path.GetFileNameWithoutExtension(XmlFilePath) + ".zip", XmlFilePath)

                Return True
            End If
        End If
    End Function
    ''' <summary>
    ''' Handles a transposed main form: each DataTable row is one field, and its value is in column
    ''' 1. Entry r of ColumnType, ColumnLength, ColumnName and ColumnXmlTag describes row r. All
    ''' fields go into a single Record. The table needs at least five rows, because rows 0 to 4 are
    ''' read before the loop.
    ''' </summary>
    Public Function ChkMainForm(ByVal DTab As DataTable, ByVal ColumnType As ArrayList, ByVal ColumnLength As ArrayList, ByVal ColumnName As ArrayList, ByVal ColumnXmlTag As ArrayList, ByVal XMLRootTag As String, ByVal DirectoryName As String) As Boolean
        Dim ChkError As Boolean = False
        Dim ChkErrorExists As Boolean
        Dim DataColValue As String
        Dim DataRowCnt As Integer
        If DTab.Rows.Count > 0 Then
            ChkErrorExists = False
            ErrorFilePath = DirectoryName & "\FormCSTErrors\FormCSTMainForm.txt"
            XmlFilePath = DirectoryName & "\XML\FormCSTMainForm.xml"
            XMLFile = fso1.CreateTextFile(XmlFilePath, True)
            ErrorFile = fso1.CreateTextFile(ErrorFilePath, True)
            XMLFile.WriteLine("<?xml version='1.0'?>")
            XMLFile.WriteLine("<" & XMLRootTag & ">")
            XMLFile.WriteLine("<Record>")
            ' The five key rows are read up front so FuncPeriod sees month and quarter whatever
            ' order the typed rows come in. Each global is then overwritten when its own typed row
            ' is reached. No leading zero is added to the TIN here.
            TinGlobal = Trim(IIf(IsDBNull(DTab.Rows(0).Item(1)) = True, "", DTab.Rows(0).Item(1)))
            YearGlobal = Trim(IIf(IsDBNull(DTab.Rows(1).Item(1)) = True, "", DTab.Rows(1).Item(1)))
            PeriodGlobal = Trim(IIf(IsDBNull(DTab.Rows(2).Item(1)) = True, "", DTab.Rows(2).Item(1)))
            MonthGlobal = Trim(IIf(IsDBNull(DTab.Rows(3).Item(1)) = True, "", DTab.Rows(3).Item(1)))
            QuarterGlobal = Trim(IIf(IsDBNull(DTab.Rows(4).Item(1)) = True, "", DTab.Rows(4).Item(1)))
            For DataRowCnt = 0 To DTab.Rows.Count - 1
                DataColValue = String.Empty
                ChkErrorExists = False
                ErrorMessage = String.Empty
                ' The value always comes from column 1. That is why failures are recorded with
                ' column index 1 below.
                DataColValue = Trim(IIf(IsDBNull(DTab.Rows(DataRowCnt).Item(1)) = True, "", DTab.Rows(DataRowCnt).Item(1)))
                If ColumnType(DataRowCnt) = "TIN" Then
                    ' TinGlobal is set to this row's own value before FuncTin runs, so FuncTin's
                    ' Dealer TIN comparison is made against that same value.
                    TinGlobal = DataColValue
                    ErrorMessage = ErrorMessage & Validate.FuncTin(DataColValue, ColumnLength(DataRowCnt), ColumnName(DataRowCnt))
                End If
                If ColumnType(DataRowCnt) = "AYear" Then
                    YearGlobal = DataColValue
                    ErrorMessage = ErrorMessage & Validate.FuncYear(DataColValue, ColumnLength(DataRowCnt), ColumnName(DataRowCnt))
                End If
                If ColumnType(DataRowCnt) = "TPeriod" Then
                    PeriodGlobal = DataColValue
                    ErrorMessage = ErrorMessage & Validate.FuncPeriod(DataColValue, ColumnLength(DataRowCnt), ColumnName(DataRowCnt))
                End If
                If ColumnType(DataRowCnt) = "Month" Then
                    MonthGlobal = DataColValue
                    ErrorMessage = ErrorMessage & Validate.FuncMonth(DataColValue, ColumnLength(DataRowCnt), ColumnName(DataRowCnt))
                End If
                If ColumnType(DataRowCnt) = "Quarter" Then
                    QuarterGlobal = DataColValue
                    ErrorMessage = ErrorMessage & Validate.FuncQuarter(DataColValue, ColumnLength(DataRowCnt), ColumnName(DataRowCnt))
                End If
                If ColumnType(DataRowCnt) = "Date" Then
                    ErrorMessage = ErrorMessage & Validate.FuncDate(DataColValue, ColumnLength(DataRowCnt), ColumnName(DataRowCnt))
                End If
                If ColumnType(DataRowCnt) = "Char" Then
                    ErrorMessage = ErrorMessage & Validate.FuncCharChk(DataColValue, ColumnLength(DataRowCnt), ColumnName(DataRowCnt))
                End If
                If ColumnType(DataRowCnt) = "Number" Then
                    ErrorMessage = ErrorMessage & Validate.FuncNumericChkWithMaxLen(DataColValue, ColumnLength(DataRowCnt), ColumnName(DataRowCnt))
                End If
                If ColumnType(DataRowCnt) = "NegNumber" Then
                    ErrorMessage = ErrorMessage & Validate.FuncWithNegValues(DataColValue, ColumnLength(DataRowCnt), ColumnName(DataRowCnt))
                End If
                If ColumnType(DataRowCnt) = "NumberWithFixLen" Then
                    ErrorMessage = ErrorMessage & Validate.FuncNumericChkWithFixLen(DataColValue, ColumnLength(DataRowCnt), ColumnName(DataRowCnt))
                End If
                If ColumnType(DataRowCnt) = "AnnexureType" Then
                    ErrorMessage = ErrorMessage & Validate.FuncAnnexureTypeAB(DataColValue, ColumnLength(DataRowCnt), ColumnName(DataRowCnt))
                End If
                If ColumnType(DataRowCnt) = "SaleOrPurchase" Then
                    ErrorMessage = ErrorMessage & Validate.FuncSaleOrPurchase(DataColValue, ColumnLength(DataRowCnt), ColumnName(DataRowCnt))
                End If
                If ColumnType(DataRowCnt) = "CommCode" Then
                    ErrorMessage = ErrorMessage & Validate.FuncCommCode(DataColValue, ColumnLength(DataRowCnt), ColumnName(DataRowCnt))
                End If

                If ColumnType(DataRowCnt) = "Type" Then
                    ErrorMessage = ErrorMessage & Validate.FuncType(DataColValue, ColumnLength(DataRowCnt), ColumnName(DataRowCnt))
                End If
                ' Here an element is written when the field's length is non-zero, not when it has
                ' a name as in CheckValues. CInt needs each ColumnLength entry to be numeric.
                If Not (CInt(ColumnLength(DataRowCnt)) = 0) Then
                    XMLFile.WriteLine("<" & ColumnXmlTag(DataRowCnt) & ">" & System.Security.SecurityElement.Escape(DataColValue) & "</" & ColumnXmlTag(DataRowCnt) & ">")
                End If
                If Not String.IsNullOrEmpty(ErrorMessage) Then
                    If Not ChkErrorExists Then
                        ' ChkErrorExists is reset for each row, so every failing field gets its
                        ' own line-number heading.
                        ErrorFile.WriteLine("Errors in Line Number : " & DataRowCnt + 2 & vbCrLf)
                        ChkErrorExists = True
                    End If
                    ErrorFile.WriteLine("   " & ErrorMessage)
                    ChkError = True
                    ' Only the CSTreturn_main tag records coordinates. Any other root tag still
                    ' writes the error file and returns False, but adds nothing to the lists.
                    Select Case XMLRootTag
                        Case "CSTreturn_main"
                            RowErrMainFrm.Add(DataRowCnt)
                            ColErrMainFrm.Add(1)
                    End Select
                End If
            Next
            XMLFile.WriteLine("</Record>")
            XMLFile.WriteLine("</" & XMLRootTag & ">")
            Validate.fso1 = Nothing
            XMLFile.Close()
            ErrorFile.Close()
            Validate.XMLFile = Nothing
            Validate.ErrorFile = Nothing
            If ChkError Then
                Kill(XmlFilePath)
                Return False
            Else
                Kill(ErrorFilePath)
                ' The ZIP name is fixed, and each successful run overwrites the same XML and ZIP
                ' paths.
                CreateZipFile(DirectoryName & "\ZIP\", "FormCSTMainForm.zip", XmlFilePath)
                Return True
            End If
        End If
    End Function
    ''' <summary>
    ''' Same flow as ChkMainForm, except that the values come from an ArrayList with one entry per
    ''' field instead of column 1 of a table. No key globals are read ahead of the loop.
    ''' </summary>
    Public Function ChkMainForm_zeroreturn(ByVal DTab As ArrayList, ByVal ColumnType As ArrayList, ByVal ColumnLength As ArrayList, ByVal ColumnName As ArrayList, ByVal ColumnXmlTag As ArrayList, ByVal XMLRootTag As String, ByVal DirectoryName As String) As Boolean
        Dim ChkError As Boolean = False
        Dim ChkErrorExists As Boolean
        Dim DataColValue As String
        Dim DataRowCnt As Integer
        If DTab.Count > 0 Then
            ChkErrorExists = False
            ErrorFilePath = DirectoryName & "\FormCSTErrors\FormCSTMainForm.txt"
            XmlFilePath = DirectoryName & "\XML\FormCSTMainForm.xml"
            XMLFile = fso1.CreateTextFile(XmlFilePath, True)
            ErrorFile = fso1.CreateTextFile(ErrorFilePath, True)
            XMLFile.WriteLine("<?xml version='1.0'?>")
            XMLFile.WriteLine("<" & XMLRootTag & ">")
            XMLFile.WriteLine("<Record>")
            For DataRowCnt = 0 To DTab.Count - 1
                DataColValue = String.Empty
                ChkErrorExists = False
                ErrorMessage = String.Empty
                ' An entry that is DBNull becomes "" before trimming, the same as a table cell.
                DataColValue = Trim(IIf(IsDBNull(DTab(DataRowCnt)) = True, "", DTab(DataRowCnt)))
                If ColumnType(DataRowCnt) = "TIN" Then
                    ' There is no pre-read here. FuncPeriod sees MonthGlobal and QuarterGlobal as
                    ' they stand when the period entry is reached, so they are current only if
                    ' those entries come before it in DTab or were set by an earlier call.
                    TinGlobal = DataColValue
                    ErrorMessage = ErrorMessage & Validate.FuncTin(DataColValue, ColumnLength(DataRowCnt), ColumnName(DataRowCnt))
                End If
                If ColumnType(DataRowCnt) = "AYear" Then
                    YearGlobal = DataColValue
                    ErrorMessage = ErrorMessage & Validate.FuncYear(DataColValue, ColumnLength(DataRowCnt), ColumnName(DataRowCnt))
                End If
                If ColumnType(DataRowCnt) = "TPeriod" Then
                    PeriodGlobal = DataColValue
                    ErrorMessage = ErrorMessage & Validate.FuncPeriod(DataColValue, ColumnLength(DataRowCnt), ColumnName(DataRowCnt))
                End If
                If ColumnType(DataRowCnt) = "Month" Then
                    MonthGlobal = DataColValue
                    ErrorMessage = ErrorMessage & Validate.FuncMonth(DataColValue, ColumnLength(DataRowCnt), ColumnName(DataRowCnt))
                End If
                If ColumnType(DataRowCnt) = "Quarter" Then
                    QuarterGlobal = DataColValue
                    ErrorMessage = ErrorMessage & Validate.FuncQuarter(DataColValue, ColumnLength(DataRowCnt), ColumnName(DataRowCnt))
                End If
                If ColumnType(DataRowCnt) = "Date" Then
                    ErrorMessage = ErrorMessage & Validate.FuncDate(DataColValue, ColumnLength(DataRowCnt), ColumnName(DataRowCnt))
                End If
                If ColumnType(DataRowCnt) = "Char" Then
                    ErrorMessage = ErrorMessage & Validate.FuncCharChk(DataColValue, ColumnLength(DataRowCnt), ColumnName(DataRowCnt))
                End If
                If ColumnType(DataRowCnt) = "Number" Then
                    ErrorMessage = ErrorMessage & Validate.FuncNumericChkWithMaxLen(DataColValue, ColumnLength(DataRowCnt), ColumnName(DataRowCnt))
                End If
                If ColumnType(DataRowCnt) = "NegNumber" Then
                    ErrorMessage = ErrorMessage & Validate.FuncWithNegValues(DataColValue, ColumnLength(DataRowCnt), ColumnName(DataRowCnt))
                End If
                If ColumnType(DataRowCnt) = "NumberWithFixLen" Then
                    ErrorMessage = ErrorMessage & Validate.FuncNumericChkWithFixLen(DataColValue, ColumnLength(DataRowCnt), ColumnName(DataRowCnt))
                End If
                If ColumnType(DataRowCnt) = "AnnexureType" Then
                    ErrorMessage = ErrorMessage & Validate.FuncAnnexureTypeAB(DataColValue, ColumnLength(DataRowCnt), ColumnName(DataRowCnt))
                End If
                If ColumnType(DataRowCnt) = "SaleOrPurchase" Then
                    ErrorMessage = ErrorMessage & Validate.FuncSaleOrPurchase(DataColValue, ColumnLength(DataRowCnt), ColumnName(DataRowCnt))
                End If
                If ColumnType(DataRowCnt) = "CommCode" Then
                    ErrorMessage = ErrorMessage & Validate.FuncCommCode(DataColValue, ColumnLength(DataRowCnt), ColumnName(DataRowCnt))
                End If
                If ColumnType(DataRowCnt) = "Type" Then
                    ErrorMessage = ErrorMessage & Validate.FuncType(DataColValue, ColumnLength(DataRowCnt), ColumnName(DataRowCnt))
                End If
                If Not (CInt(ColumnLength(DataRowCnt)) = 0) Then
                    XMLFile.WriteLine("<" & ColumnXmlTag(DataRowCnt) & ">" & System.Security.SecurityElement.Escape(DataColValue) & "</" & ColumnXmlTag(DataRowCnt) & ">")
                End If
                If Not String.IsNullOrEmpty(ErrorMessage) Then
                    If Not ChkErrorExists Then
                        ErrorFile.WriteLine("Errors in Line Number : " & DataRowCnt + 2 & vbCrLf)
                        ChkErrorExists = True
                    End If
                    ErrorFile.WriteLine("   " & ErrorMessage)
                    ChkError = True
                    Select Case XMLRootTag
                        Case "CSTreturn_main"
                            RowErrMainFrm.Add(DataRowCnt)
                            ColErrMainFrm.Add(1)
                    End Select
                End If
            Next
            XMLFile.WriteLine("</Record>")
            XMLFile.WriteLine("</" & XMLRootTag & ">")
            Validate.fso1 = Nothing
            XMLFile.Close()
            ErrorFile.Close()
            Validate.XMLFile = Nothing
            Validate.ErrorFile = Nothing
            If ChkError Then
                Kill(XmlFilePath)
                Return False
            Else
                Kill(ErrorFilePath)
                CreateZipFile(DirectoryName & "\ZIP\", "FormCSTMainForm.zip", XmlFilePath)
                Return True
            End If
        End If
    End Function
    ''' <summary>
    ''' Uses the same file handling, validation, XML writing, error recording and zipping as
    ''' CheckValues. It differs only in how the row-0 key globals are gathered, which the comment
    ''' inside the loop describes.
    ''' </summary>
    Public Function CheckGridValues(ByVal DTab As DataTable, ByVal ColumnType As ArrayList, ByVal ColumnLength As ArrayList, ByVal ColumnName As ArrayList, ByVal ColumnXmlTag As ArrayList, ByVal XMLRootTag As String, ByVal DirectoryName As String) As Boolean
        Dim ChkError As Boolean = False
        Dim DataRowCnt As Integer
        Dim ColumnCnt As Integer
        Dim DataColValue As String
        Dim ChkErrorDisplay As Boolean
        If DTab.Rows.Count > 0 Then
            Select Case XMLRootTag
                Case "CSTreturn_main"
                    ErrorFilePath = DirectoryName & "\FormCSTErrors\FormCSTMainForm.txt"
                    XmlFilePath = DirectoryName & "\XML\FormCSTMainForm.xml"
                    XMLFile = fso1.CreateTextFile(XmlFilePath, True)
                    ErrorFile = fso1.CreateTextFile(ErrorFilePath, True)
                Case "Form_CST_tax_paid"
                    ErrorFilePath = DirectoryName & "\FormCSTErrors\FormCSTTaxPaid.txt"
                    XmlFilePath = DirectoryName & "\XML\FormCSTTaxPaid.xml"
                    XMLFile = fso1.CreateTextFile(XmlFilePath, True)
                    ErrorFile = fso1.CreateTextFile(ErrorFilePath, True)
                Case "CSTReturn_turnover_taxable"
                    ErrorFilePath = DirectoryName & "\FormCSTErrors\FormCSTTurnOver.txt"
                    XmlFilePath = DirectoryName & "\XML\FormCSTTurnOver.xml"
                    XMLFile = fso1.CreateTextFile(XmlFilePath, True)
                    ErrorFile = fso1.CreateTextFile(ErrorFilePath, True)
                Case "CSTReturn_AnnxA"
                    ErrorFilePath = DirectoryName & "\FormCSTErrors\FormCST_AnnexureA.txt"
                    XmlFilePath = DirectoryName & "\XML\FormCST_AnnexureA.xml"
                    XMLFile = fso1.CreateTextFile(XmlFilePath, True)
                    ErrorFile = fso1.CreateTextFile(ErrorFilePath, True)
                Case "CSTReturn_AnnxB"
                    ErrorFilePath = DirectoryName & "\FormCSTErrors\FormCST_AnnexureB.txt"
                    XmlFilePath = DirectoryName & "\XML\FormCST_AnnexureB.xml"
                    XMLFile = fso1.CreateTextFile(XmlFilePath, True)
                    ErrorFile = fso1.CreateTextFile(ErrorFilePath, True)
                Case "FormCST_ListofInterstateSales"
                    ErrorFilePath = DirectoryName & "\FormCSTErrors\FormCST_ListofInterstateSales.txt"
                    XmlFilePath = DirectoryName & "\XML\FormCST_ListofInterstateSales.xml"
                    XMLFile = fso1.CreateTextFile(XmlFilePath, True)
                    ErrorFile = fso1.CreateTextFile(ErrorFilePath, True)
            End Select
            XMLFile.WriteLine("<?xml version='1.0'?>")
            XMLFile.WriteLine("<" & XMLRootTag & ">")
            For DataRowCnt = 0 To DTab.Rows.Count - 1
                ChkErrorDisplay = False
                XMLFile.WriteLine("<Record>")
                For ColumnCnt = 0 To ColumnType.Count - 1
                    DataColValue = String.Empty
                    ErrorMessage = String.Empty
                    If DataRowCnt = 0 Then
                        ' Each global is set when its own column is reached in row 0, but month
                        ' and quarter are also read at column 2, before FuncPeriod needs them.
                        ' Unlike CheckValues, no leading zero is added to the TIN.
                        Select Case ColumnCnt
                            Case 0
                                TinGlobal = Trim(IIf(IsDBNull(DTab.Rows(DataRowCnt).Item(ColumnCnt)) = True, "", DTab.Rows(DataRowCnt).Item(ColumnCnt)))
                            Case 1
                                YearGlobal = Trim(IIf(IsDBNull(DTab.Rows(DataRowCnt).Item(ColumnCnt)) = True, "", DTab.Rows(DataRowCnt).Item(ColumnCnt)))
                            Case 2
                                PeriodGlobal = Trim(IIf(IsDBNull(DTab.Rows(DataRowCnt).Item(ColumnCnt)) = True, "", DTab.Rows(DataRowCnt).Item(ColumnCnt)))
                                MonthGlobal = Trim(IIf(IsDBNull(DTab.Rows(DataRowCnt).Item(3)) = True, "", DTab.Rows(DataRowCnt).Item(3)))
                                QuarterGlobal = Trim(IIf(IsDBNull(DTab.Rows(DataRowCnt).Item(4)) = True, "", DTab.Rows(DataRowCnt).Item(4)))
                            Case 3
                                MonthGlobal = Trim(IIf(IsDBNull(DTab.Rows(DataRowCnt).Item(ColumnCnt)) = True, "", DTab.Rows(DataRowCnt).Item(ColumnCnt)))
                            Case 4
                                QuarterGlobal = Trim(IIf(IsDBNull(DTab.Rows(DataRowCnt).Item(ColumnCnt)) = True, "", DTab.Rows(DataRowCnt).Item(ColumnCnt)))
                        End Select
                    End If
                    DataColValue = Trim(IIf(IsDBNull(DTab.Rows(DataRowCnt).Item(ColumnCnt)) = True, "", DTab.Rows(DataRowCnt).Item(ColumnCnt)))
                    If ColumnType(ColumnCnt) = "TIN" Then
                        ErrorMessage = ErrorMessage & Validate.FuncTin(DataColValue, ColumnLength(ColumnCnt), ColumnName(ColumnCnt))
                    End If
                    If ColumnType(ColumnCnt) = "AYear" Then
                        ErrorMessage = ErrorMessage & Validate.FuncYear(DataColValue, ColumnLength(ColumnCnt), ColumnName(ColumnCnt))
                    End If
                    If ColumnType(ColumnCnt) = "TPeriod" Then
                        ErrorMessage = ErrorMessage & Validate.FuncPeriod(DataColValue, ColumnLength(ColumnCnt), ColumnName(ColumnCnt))
                    End If
                    If ColumnType(ColumnCnt) = "Month" Then
                        ErrorMessage = ErrorMessage & Validate.FuncMonth(DataColValue, ColumnLength(ColumnCnt), ColumnName(ColumnCnt))
                    End If
                    If ColumnType(ColumnCnt) = "Quarter" Then
                        ErrorMessage = ErrorMessage & Validate.FuncQuarter(DataColValue, ColumnLength(ColumnCnt), ColumnName(ColumnCnt))
                    End If
                    If ColumnType(ColumnCnt) = "Date" Then
                        ErrorMessage = ErrorMessage & Validate.FuncDate(DataColValue, ColumnLength(ColumnCnt), ColumnName(ColumnCnt))
                    End If
                    If ColumnType(ColumnCnt) = "Char" Then
                        ErrorMessage = ErrorMessage & Validate.FuncCharChk(DataColValue, ColumnLength(ColumnCnt), ColumnName(ColumnCnt))
                    End If
                    If ColumnType(ColumnCnt) = "Number" Then
                        ErrorMessage = ErrorMessage & Validate.FuncNumericChkWithMaxLen(DataColValue, ColumnLength(ColumnCnt), ColumnName(ColumnCnt))
                    End If
                    If ColumnType(ColumnCnt) = "NegNumber" Then
                        ErrorMessage = ErrorMessage & Validate.FuncWithNegValues(DataColValue, ColumnLength(ColumnCnt), ColumnName(ColumnCnt))
                    End If
                    If ColumnType(ColumnCnt) = "NumberWithFixLen" Then
                        ErrorMessage = ErrorMessage & Validate.FuncNumericChkWithFixLen(DataColValue, ColumnLength(ColumnCnt), ColumnName(ColumnCnt))
                    End If
                    If ColumnType(ColumnCnt) = "AnnexureType" Then
                        ErrorMessage = ErrorMessage & Validate.FuncAnnexureTypeAB(DataColValue, ColumnLength(ColumnCnt), ColumnName(ColumnCnt))
                    End If
                    If ColumnType(ColumnCnt) = "SaleOrPurchase" Then
                        ErrorMessage = ErrorMessage & Validate.FuncSaleOrPurchase(DataColValue, ColumnLength(ColumnCnt), ColumnName(ColumnCnt))
                    End If
                    If ColumnType(ColumnCnt) = "CommCode" Then
                        ErrorMessage = ErrorMessage & Validate.FuncCommCode(DataColValue, ColumnLength(ColumnCnt), ColumnName(ColumnCnt))
                    End If

                    If ColumnType(ColumnCnt) = "Type" Then
                        ErrorMessage = ErrorMessage & Validate.FuncType(DataColValue, ColumnLength(ColumnCnt), ColumnName(ColumnCnt))
                    End If

                    If (Not (ColumnName(ColumnCnt) = String.Empty)) Then
                        XMLFile.WriteLine("<" & ColumnXmlTag(ColumnCnt) & ">" & System.Security.SecurityElement.Escape(DataColValue) & "</" & ColumnXmlTag(ColumnCnt) & ">")
                    End If
                    If Not String.IsNullOrEmpty(ErrorMessage) Then
                        If Not ChkErrorDisplay Then
                            ErrorFile.WriteLine("Errors in Line Number : " & DataRowCnt + 2 & vbCrLf)
                            ChkErrorDisplay = True
                        End If
                        ErrorFile.WriteLine("   " & ErrorMessage)
                        ChkError = True
                        Select Case XMLRootTag
                            Case "CSTreturn_main"
                                RowErrMainFrm.Add(DataRowCnt)
                                ColErrMainFrm.Add(ColumnCnt)
                            Case "Form_CST_tax_paid"
                                RowErrVatNonVat.Add(DataRowCnt)
                                ColErrVatNonVat.Add(ColumnCnt)
                            Case "CSTReturn_turnover_taxable"
                                RowErrTaxDtlS.Add(DataRowCnt)
                                ColErrTaxDtlS.Add(ColumnCnt)
                            Case "CSTReturn_AnnxA"
                                RowErrAnnxA.Add(DataRowCnt)
                                ColErrAnnxA.Add(ColumnCnt)
                            Case "CSTReturn_AnnxB"
                                RowErrAnnxB.Add(DataRowCnt)
                                ColErrAnnxB.Add(ColumnCnt)
                            Case "FormCST_ListofInterstateSales"
                                RowErrISSales.Add(DataRowCnt)
                                ColErrISSales.Add(ColumnCnt)
                        End Select
                    End If
                Next
                XMLFile.WriteLine("</Record>")
            Next
            ' The root element is closed only after every row's Record, so the file is complete
            ' before the outcome decides whether it is kept.
            XMLFile.WriteLine("</" & XMLRootTag & ">")
            Validate.fso1 = Nothing
            XMLFile.Close()
            ErrorFile.Close()
            Validate.XMLFile = Nothing
            Validate.ErrorFile = Nothing
            If ChkError Then
                Kill(XmlFilePath)
                Return False
            Else
                Kill(ErrorFilePath)
                ' As in CheckValues, the archive is named after the XML file's base name and is
                ' saved under the ZIP folder.
                CreateZipFile(DirectoryName & "\ZIP\", System.IO.Path.GetFileNameWithoutExtension(XmlFilePath) + ".zip", XmlFilePath)
                Return True
            End If
        End If
    End Function
    ''' <summary>
    ''' Returns "" when valid, otherwise one message per failed check, each ending in a line break.
    ''' Only the field named "Dealer TIN" must equal TinGlobal, or equal it once given the leading
    ''' zero that CheckValues adds to a 10-character TinGlobal; other TIN columns skip that test.
    ''' </summary>
    Public Function FuncTin(ByVal DealerTin As String, ByVal FieldLength As Integer, ByVal FieldName As String) As String
        FuncError = ""
        If String.IsNullOrEmpty(DealerTin) Or DealerTin = "" Then
            FuncError = FuncError & FieldName & " cannot be Blank " & vbCrLf
        Else
            If FieldName = "Dealer TIN" Then
                If Not (DealerTin = TinGlobal Or "0" & DealerTin = TinGlobal) Then
                    FuncError = FuncError & " Invalid " & FieldName & vbCrLf
                End If
            End If
            ' A length mismatch is tolerated for a 10-character value that does not start with
            ' "0". For example, with FieldLength 11, "1234567890" passes here. The padded form
            ' goes only into ExcelValue and does not change the returned text.
            If Not (Len(DealerTin) = FieldLength) Then
                If Not (Mid(DealerTin, 1, 1) = "0") And Len(DealerTin) = 10 Then
                    ExcelValue = "0" & DealerTin
                Else
                    FuncError = FuncError & " Length of " & FieldName & " Must be " & FieldLength & vbCrLf
                End If
            End If
            ' The numeric test runs even after a length error, so one value can produce several
            ' messages in the returned text.
            If Not (IsNumeric(DealerTin)) Then
                FuncError = FuncError & " " & FieldName & " Must be Numeric." & vbCrLf
            End If
        End If
        Return FuncError
    End Function
    ''' <summary>
    ''' Checks an assessment year such as "2009-2010": it must equal YearGlobal, have exactly
    ''' FieldLength characters, have a hyphen as its fifth character, and have its second year one
    ''' greater than its first. Every failed test adds its own line.
    ''' </summary>
    Public Function FuncYear(ByVal AssessmentYear As String, ByVal FieldLength As Integer, ByVal FieldName As String) As String
        FuncError = ""
        If String.IsNullOrEmpty(AssessmentYear) Or AssessmentYear = "" Then
            FuncError = FuncError & FieldName & " cannot be Blank " & vbCrLf
        Else
            If Not (AssessmentYear = YearGlobal) Then
                FuncError = FuncError & " Invalid " & FieldName & vbCrLf
            End If
            If Not Len(AssessmentYear) = FieldLength Then
                FuncError = FuncError & " Length of " & FieldName & " must be " & FieldLength & vbCrLf
            End If
            ' For "2009-2010", Mid gives "2009" and "2010", and 2009 + 1 = 2010 passes, while
            ' "2009-2011" fails. Val returns 0 for text that does not start with a number, so
            ' "abcd-efgh" compares 1 with 0 and fails.
            If Not Val(Mid(AssessmentYear, 1, 4)) + 1 = Val(Mid(AssessmentYear, 6, 4)) Then
                FuncError = FuncError & " Invalid " & FieldName & vbCrLf
            End If
            If Not (Mid(AssessmentYear, 5, 1)) = "-" Then
                FuncError = FuncError & " " & FieldName & " Must be in the format 2009-2010" & vbCrLf
            End If
        End If
        Return FuncError
    End Function
    ''' <summary>
    ''' Checks the tax period against PeriodGlobal and checks that MonthGlobal and QuarterGlobal
    ''' suit it. The month and quarter globals must therefore be set before this runs; the drivers
    ''' arrange that.
    ''' </summary>
    Public Function FuncPeriod(ByVal TaxPeriod As String, ByVal FieldLength As Integer, ByVal FieldName As String) As String
        FuncError = ""
        If String.IsNullOrEmpty(TaxPeriod) Or TaxPeriod = "" Then
            FuncError = FuncError & FieldName & " cannot be Blank " & vbCrLf
        Else
            If Not (TaxPeriod = PeriodGlobal) Then
                FuncError = FuncError & "Invalid " & FieldName & vbCrLf
            End If
            ' Period "1" needs month and quarter both "0". Period "2" needs a month other than "0"
            ' and quarter "0". Period "3" needs month "0" and a quarter other than "0". The
            ' comparisons are on strings, so "00" does not count as "0". For example, period "2"
            ' with MonthGlobal "0" produces the Tax Period=2 message.
            If TaxPeriod = "1" And (Not MonthGlobal = "0" Or Not QuarterGlobal = "0") Then
                FuncError = FuncError & "Month and Quarter must be 0 for Tax Period=1 " & vbCrLf
            ElseIf TaxPeriod = "2" And (MonthGlobal = "0" Or Not QuarterGlobal = "0") Then
                FuncError = FuncError & "Month must be between 1 and 12 and Quarter must be 0 for Tax Period=2 " & vbCrLf
            ElseIf TaxPeriod = "3" And (Not MonthGlobal = "0" Or QuarterGlobal = "0") Then
                FuncError = FuncError & "Month must be 0 and Quarter must be between 1 and 4 for Tax Period=3 " & vbCrLf
            End If
            If Not Len(TaxPeriod) = FieldLength Then
                FuncError = FuncError & " Length of " & FieldName & "Must be " & FieldLength & vbCrLf
            End If
            ' This test is separate from the numeric test, so "4" gets only the range message,
            ' while "x" gets both the range and the numeric messages.
            If Not TaxPeriod = "1" And Not TaxPeriod = "2" And Not TaxPeriod = "3" Then
                FuncError = FuncError & " Value of " & FieldName & " Must be 1,2 or 3" & vbCrLf
            End If
            If Not IsNumeric(TaxPeriod) Then
                FuncError = FuncError & " " & FieldName & " Must be Numeric" & vbCrLf
            End If
        End If
        Return FuncError
    End Function
    ''' <summary>
    ''' The month must equal MonthGlobal, be numeric, fit within FieldLength characters and not
    ''' exceed 12. Only the upper bound is tested here, so "0" passes this function; FuncPeriod
    ''' decides whether 0 suits the period.
    ''' </summary>
    Public Function FuncMonth(ByVal month As String, ByVal FieldLength As Integer, ByVal FieldName As String) As String
        FuncError = ""
        If String.IsNullOrEmpty(month) Or month = "" Then
            FuncError = FuncError & FieldName & " cannot be Blank " & vbCrLf
        Else
            If Not (month = MonthGlobal) Then
                FuncError = FuncError & " Invalid " & FieldName & vbCrLf
            End If
            ' An over-long value is reported with the range wording. With FieldLength 2, "123"
            ' gets this message and also the above-12 message.
            If Len(month) > FieldLength Then
                FuncError = FuncError & "  " & FieldName & " must be within the range of 1-12" & vbCrLf
            End If
            If Not IsNumeric(month) Then
                FuncError = FuncError & "  " & FieldName & " must be numeric" & vbCrLf
            End If
            If Not String.IsNullOrEmpty(month) And Not month = "" And IsNumeric(month) Then
                If CType(month, Integer) > 12 Then
                    FuncError = FuncError & "  " & FieldName & " must be within the range of 1-12 only." & vbCrLf
                End If
            End If
        End If
        Return FuncError
    End Function
    ''' <summary>
    ''' The quarter must equal QuarterGlobal, be numeric, fit within FieldLength characters and be
    ''' at most 4. CDbl is used for the comparison, so "4.5" fails, while "0" passes here and is
    ''' left to FuncPeriod.
    ''' </summary>
    Public Function FuncQuarter(ByVal quarter As String, ByVal FieldLength As Integer, ByVal FieldName As String) As String
        FuncError = ""
        If String.IsNullOrEmpty(quarter) Or quarter = "" Then
            FuncError = FuncError & FieldName & " cannot be Blank " & vbCrLf
        Else
            If Not (quarter = QuarterGlobal) Then
                FuncError = FuncError & " Invalid " & FieldName & vbCrLf
            End If
            If Not Len(quarter) <= FieldLength Then
                FuncError = FuncError & " Length of " & FieldName & " Must be Maximum " & FieldLength & vbCrLf
            End If
            If Not IsNumeric(quarter) Then
                FuncError = FuncError & " " & FieldName & " Must be Numeric." & vbCrLf
            End If
            If Not String.IsNullOrEmpty(quarter) And Not quarter = "" And IsNumeric(quarter) Then
                If Not CDbl(quarter) <= 4 Then
                    FuncError = FuncError & " " & FieldName & " Must be in the Range 1-4" & vbCrLf
                End If
            End If
        End If
        Return FuncError
    End Function
    ''' <summary>
    ''' Checks only the shape of a date: the exact length and slashes at positions 3 and 6. For
    ''' example, with FieldLength 10, "05/04/2010" passes, while "5/4/2010" fails both tests. The
    ''' digits themselves are not checked.
    ''' </summary>
    Public Function FuncDate(ByVal Fieldvalue As String, ByVal FieldLength As Integer, ByVal FieldName As String) As String
        FuncError = ""
        If String.IsNullOrEmpty(Fieldvalue) Or Fieldvalue = "" Then
            FuncError = FuncError & FieldName & " cannot be Blank " & vbCrLf
        Else
            If Not (Len(Fieldvalue) = FieldLength) Then
                FuncError = FuncError & " Length of " & FieldName & " Must be maximum.Must be in dd/mm/yyyy format. " & vbCrLf
            End If
            If Not (Mid(Fieldvalue, 3, 1) = "/") Or Not (Mid(Fieldvalue, 6, 1) = "/") Then
                FuncError = FuncError & " " & FieldName & " Must be in dd/mm/yyyy format." & vbCrLf
            End If
        End If
        Return FuncError
    End Function
    Private Function ValidateDate(ByVal dateString As String) As Boolean
        Try
            Dim parts() As String = dateString.Split(New Char() {"/"c})
            Dim dt As New DateTime(Convert.ToInt32(parts(2)), Convert.ToInt32(parts(0)), Convert.ToInt32(parts(1)))

            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function
    ''' <summary>
    ''' The value must have exactly FieldLength characters and be A or B in either case, so with
    ''' FieldLength 1 both "a" and "B" pass.
    ''' </summary>
    Public Function FuncAnnexureTypeAB(ByVal Fieldvalue As String, ByVal FieldLength As Integer, ByVal FieldName As String) As String
        FuncError = ""
        If String.IsNullOrEmpty(Fieldvalue) Or Fieldvalue = "" Then
            FuncError = FuncError & FieldName & " cannot be Blank " & vbCrLf
        Else
            If Not (Len(Fieldvalue) = FieldLength) Then
                FuncError = FuncError & " Length of " & FieldName & " Must be " & FieldLength & vbCrLf
            End If
            If Not UCase(Fieldvalue) = "A" And Not UCase(Fieldvalue) = "B" Then
                FuncError = FuncError & " " & FieldName & " Must be either A or B" & vbCrLf
            End If
        End If
        Return FuncError
    End Function
    ''' <summary>
    ''' Same pattern as FuncAnnexureTypeAB, with S or P accepted in either case.
    ''' </summary>
    Public Function FuncSaleOrPurchase(ByVal Fieldvalue As String, ByVal FieldLength As Integer, ByVal FieldName As String) As String
        FuncError = ""
        If String.IsNullOrEmpty(Fieldvalue) Or Fieldvalue = "" Then
            FuncError = FuncError & FieldName & " cannot be Blank " & vbCrLf
        Else
            If Not (Len(Fieldvalue) = FieldLength) Then
                FuncError = FuncError & " Length of " & FieldName & " Must be " & FieldLength & vbCrLf
            End If
            If Not UCase(Fieldvalue) = "S" And Not UCase(Fieldvalue) = "P" Then
                FuncError = FuncError & " " & FieldName & " Must be either S or P." & "S for Sale and P for Purchase." & vbCrLf
            End If
        End If
        Return FuncError
    End Function
    ''' <summary>
    ''' For non-negative amounts. The value must be numeric, must not contain any of &amp; * # ; '
    ''' or a comma, must not be below zero, and must fit within FieldLength characters. The length
    ''' includes the sign and the decimal point, so with FieldLength 5, "123.45" fails.
    ''' </summary>
    Public Function FuncNumericChkWithMaxLen(ByVal Fieldvalue As String, ByVal FieldLength As Integer, ByVal FieldName As String) As String
        FuncError = ""
        If String.IsNullOrEmpty(Fieldvalue) Or Fieldvalue = "" Then
            FuncError = FuncError & FieldName & " cannot be Blank " & vbCrLf
        Else
            If Not IsNumeric(Fieldvalue) Then
                FuncError = FuncError & " " & FieldName & " Must be Numeric." & vbCrLf
            End If
            If Not InStr(Fieldvalue, "&") = 0 Or Not InStr(Fieldvalue, "*") = 0 Or Not InStr(Fieldvalue, "#") = 0 Or Not InStr(Fieldvalue, ";") = 0 Or Not InStr(Fieldvalue, "'") = 0 Or Not InStr(Fieldvalue, ",") = 0 Then
                FuncError = FuncError & FieldName & " should not contain special characters. " & vbCrLf
            End If
            If IsNumeric(Fieldvalue) Then
                If CType(Fieldvalue, Double) < 0 Then
                    FuncError = FuncError & FieldName & " cannot be Negative " & vbCrLf
                End If
            End If
            If Not Len(Fieldvalue) <= FieldLength Then
                FuncError = FuncError & " Length of " & FieldName & " Must be maximum " & FieldLength & vbCrLf
            End If
        End If
        Return FuncError
    End Function
    ''' <summary>
    ''' Same as FuncNumericChkWithMaxLen but without the negative test, so "-12.5" passes when it
    ''' fits in FieldLength characters.
    ''' </summary>
    Public Function FuncWithNegValues(ByVal Fieldvalue As String, ByVal FieldLength As Integer, ByVal FieldName As String) As String
        FuncError = ""
        If String.IsNullOrEmpty(Fieldvalue) Or Fieldvalue = "" Then
            FuncError = FuncError & FieldName & " cannot be Blank " & vbCrLf
        Else
            If Not InStr(Fieldvalue, "&") = 0 Or Not InStr(Fieldvalue, "*") = 0 Or Not InStr(Fieldvalue, "#") = 0 Or Not InStr(Fieldvalue, ";") = 0 Or Not InStr(Fieldvalue, "'") = 0 Or Not InStr(Fieldvalue, ",") = 0 Then
                FuncError = FuncError & FieldName & " should not contain special characters. " & vbCrLf
            End If
            If Not Len(Fieldvalue) <= FieldLength Then
                FuncError = FuncError & " Length of " & FieldName & " Must be maximum " & FieldLength & vbCrLf
            End If
            If Not IsNumeric(Fieldvalue) Then
                FuncError = FuncError & " " & FieldName & " Must be Numeric." & vbCrLf
            End If
        End If
        Return FuncError
    End Function
    ''' <summary>
    ''' The measured length must equal FieldLength exactly, so with FieldLength 5, "123" fails. A
    ''' value longer than FieldLength is measured after Format with a pattern built from
    ''' FieldLength; a shorter or equal one is measured as it is.
    ''' </summary>
    Public Function FuncNumericChkWithFixLen(ByVal Fieldvalue As String, ByVal FieldLength As Integer, ByVal FieldName As String) As String
        FuncError = ""
        Dim Len1 As Long
        Dim Fmt As String
        If String.IsNullOrEmpty(Fieldvalue) Or Fieldvalue = "" Then
            FuncError = FuncError & FieldName & " cannot be Blank " & vbCrLf
        Else
            If Not InStr(Fieldvalue, "&") = 0 Or Not InStr(Fieldvalue, "*") = 0 Or Not InStr(Fieldvalue, "#") = 0 Or Not InStr(Fieldvalue, ";") = 0 Or Not InStr(Fieldvalue, "'") = 0 Or Not InStr(Fieldvalue, ",") = 0 Then
                FuncError = FuncError & FieldName & " should not contain special characters. " & vbCrLf
            End If
            If Len(Fieldvalue) > FieldLength Then
                Fmt = Format(FieldLength, "0")
                Len1 = Len(Format(Fieldvalue, Fmt))
            Else
                Len1 = Len(Fieldvalue)
            End If
            If Not Len1 = FieldLength Then
                FuncError = FuncError & " Length of " & FieldName & " Must be " & FieldLength & vbCrLf
            End If
            If Not IsNumeric(Fieldvalue) Then
                FuncError = FuncError & " " & FieldName & " Must be Numeric." & vbCrLf
            End If
        End If
        Return FuncError
    End Function
    ''' <summary>
    ''' Free text up to FieldLength characters. Unlike the numeric checks, this one allows a comma
    ''' and rejects only &amp; * # ; and '.
    ''' </summary>
    Public Function FuncCharChk(ByVal Fieldvalue As String, ByVal FieldLength As Integer, ByVal FieldName As String) As String
        FuncError = ""
        If String.IsNullOrEmpty(Fieldvalue) Or Fieldvalue = "" Then
            FuncError = FuncError & FieldName & " cannot be Blank " & vbCrLf
        Else
            If Not Len(Fieldvalue) <= FieldLength Then
                FuncError = FuncError & " Length of " & FieldName & " Must be maximum " & FieldLength & vbCrLf
            End If
            If Not InStr(Fieldvalue, "&") = 0 Or Not InStr(Fieldvalue, "*") = 0 Or Not InStr(Fieldvalue, "#") = 0 Or Not InStr(Fieldvalue, ";") = 0 Or Not InStr(Fieldvalue, "'") = 0 Then
                FuncError = FuncError & FieldName & " should not contain special characters. " & vbCrLf
            End If
        End If
        Return FuncError
    End Function
    ''' <summary>
    ''' The length is compared with 8 whatever FieldLength is; FieldLength appears only in the
    ''' message text. The characters themselves are not checked.
    ''' </summary>
    Public Function FuncCommCode(ByVal Fieldvalue As String, ByVal FieldLength As Integer, ByVal FieldName As String) As String
        FuncError = ""
        If String.IsNullOrEmpty(Fieldvalue) Or Fieldvalue = "" Then
            FuncError = FuncError & FieldName & " cannot be Blank " & vbCrLf
        Else
            If Not Len(Fieldvalue) = 8 Then
                FuncError = FuncError & " Length of " & FieldName & " Must be " & FieldLength & "." & vbCrLf
            End If
        End If
        Return FuncError
    End Function

    ''' <summary>
    ''' The two allowed codes are read from FieldName itself. s is the one character after "(", and
    ''' t is FieldLength characters after "/". For example, FieldName "Type (C/D)" with FieldLength
    ''' 1 gives s = "C" and t = "D", and "c" or "d" is accepted.
    ''' </summary>
    Public Function FuncType(ByVal Fieldvalue As String, ByVal FieldLength As Integer, ByVal FieldName As String) As String
        FuncError = ""
        Dim s As String
        Dim t As String
        If String.IsNullOrEmpty(Fieldvalue) Or Fieldvalue = "" Then
            FuncError = FuncError & FieldName & " cannot be Blank " & vbCrLf
        Else
            ' If FieldName has no "(", InStr returns 0 and Mid starts at position 1, so s becomes
            ' the first character of the name.
            s = Mid(FieldName, InStr(FieldName, "(") + 1, 1)
            t = Mid(FieldName, InStr(FieldName, "/") + 1, FieldLength)
            If String.IsNullOrEmpty(Fieldvalue) Or Fieldvalue = "" Then
                FuncError = FuncError & " " & FieldName & " Must be either " & s & " or " & t & vbCrLf
            End If
            If Not UCase(Fieldvalue) = UCase(s) And Not UCase(Fieldvalue) = UCase(t) Then
                FuncError = FuncError & " " & FieldName & " Must be either " & s & " or " & t & vbCrLf
            End If
        End If
        Return FuncError
    End Function
    ''' <summary>
    ''' Writes to the shared XMLFile, so it must be called while a driver has that file open. The
    ''' value is trimmed and written as given.
    ''' </summary>
    Public Sub GenerateXML(ByVal RSData As String, ByVal TagXML As String)
        Validate.XMLFile.WriteLine("<" & TagXML & ">" & Trim(RSData) & "</" & TagXML & ">")
    End Sub
    ''' <summary>
    ''' Flags "1" and "2" both open a Record. Any other flag writes nothing and appends "Invalid
    ''' Type" to the shared ErrorMessage.
    ''' </summary>
    Public Sub OpenRootTag(ByVal XMLFileFlag As String)
        If XMLFileFlag = "1" Then
            Validate.XMLFile.WriteLine("<Record>")
        ElseIf XMLFileFlag = "2" Then
            Validate.XMLFile.WriteLine("<Record>")
        Else
            ErrorMessage = ErrorMessage & "Invalid Type"
        End If
    End Sub
    ''' <summary>
    ''' Closes a Record for flags "1" and "2"; any other flag is ignored without a message.
    ''' </summary>
    Public Sub CloseRootTag(ByVal XMLFileFlag As String)
        If XMLFileFlag = "1" Then
            Validate.XMLFile.WriteLine("</Record>")
        ElseIf XMLFileFlag = "2" Then
            Validate.XMLFile.WriteLine("</Record>")
        End If
    End Sub
    ''' <summary>
    ''' Opens the workbook through the Jet OLE DB provider in Excel 8.0 format. HDR=NO makes the
    ''' first sheet row data row 0, and IMEX=1 reads mixed columns as text. Only the first row is
    ''' fetched. Returns True when the cell at ColumnIndex equals a fixed marker string.
    ''' </summary>
    Public Function ChkValidExcelFile(ByVal file As String, ByVal Sheet As String, ByVal ColumnIndex As Integer) As Boolean

        Dim objOleDBConnection As OleDb.OleDbConnection
        Dim objOleDBCommand As OleDb.OleDbCommand
        Dim objOleDBDataAdapter As OleDb.OleDbDataAdapter
        Dim objData As DataSet

        'initiate the connection for the excel sheet
        objOleDBConnection = New OleDb.OleDbConnection()
        objOleDBConnection.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & file & ";Extended Properties=""Excel 8.0;HDR=NO;IMEX=1;"";Persist Security Info=False"
        'initiate the command-object
        objOleDBCommand = New OleDb.OleDbCommand()
        'initiate the adapter
        objOleDBDataAdapter = New OleDb.OleDbDataAdapter()
        'initiate the dataset
        objData = New DataSet
        Dim SelectCommand As String = String.Empty
        ' The sheet must be one of these six names; any other name leaves SelectCommand empty.
        If Sheet = "FormCSTMainForm" Then
            SelectCommand = "SELECT top 1 * FROM [FormCSTMainForm$]"
        End If
        If Sheet = "FormCSTTaxPaid" Then
            SelectCommand = "SELECT top 1 * FROM [FormCSTTaxPaid$]"
        End If
        If Sheet = "FormCSTTurnOver" Then
            SelectCommand = "SELECT top 1 * FROM [FormCSTTurnOver$]"
        End If
        If Sheet = "FormCST_AnexureA" Then
            SelectCommand = "SELECT top 1 * FROM [FormCST_AnexureA$]"
        End If
        If Sheet = "FormCST_AnexureB" Then
            SelectCommand = "SELECT top 1 * FROM [FormCST_AnexureB$]"
        End If
        If Sheet = "FormCST_ListofInterstateSales" Then
            SelectCommand = "SELECT top 1 * FROM [FormCST_ListofInterstateSales$]"
        End If

        'set open the connection
        objOleDBConnection.Open()

        objOleDBCommand = New OleDbCommand(SelectCommand, objOleDBConnection)
        'set the connection of the adapter
        objOleDBDataAdapter.SelectCommand = objOleDBCommand
        objOleDBDataAdapter.Fill(objData, "Data")
        ' The connection is closed once Fill has copied the row into objData, and the check below
        ' reads only the dataset.
        objOleDBConnection.Close()
        ' An empty cell is turned into "" before the comparison, so it returns False. The sheet
        ' must have at least one row for Rows(0) to exist.
        If IIf(IsDBNull(objData.Tables("Data").Rows(0).Item(ColumnIndex)) = True, "", objData.Tables("Data").Rows(0).Item(ColumnIndex)) = ("PELREVEL123") Then
            Return True
        Else
            Return False
        End If
    End Function
    ''' <summary>
    ''' zipFileStoragePath is joined directly to zipFileName, so it must end in a path separator, as
    ''' the drivers' "\ZIP\" does.
    ''' </summary>
    Public Sub CreateZipFile(ByVal zipFileStoragePath As String, ByVal zipFileName As String, ByVal fileToCompress As String)
        Using zip As ZipFile = New ZipFile() ' Add file to zip
            ' The password is set before AddFile, so DotNetZip encrypts the added entry with it.
            zip.Password = "<ZIP_PASSWORD>"
            ' The empty directory argument puts the file at the archive root under its own name,
            ' without its folder path.
            zip.AddFile(System.IO.Path.GetFullPath(fileToCompress), "")
            zip.Save(zipFileStoragePath & zipFileName)
        End Using
    End Sub
    ''' <summary>
    ''' DTDs are prohibited and no resolver is set, so a DOCTYPE makes the read fail and no external
    ''' resource is fetched. The DataSet infers its tables from the elements, which turns each
    ''' Record into a row.
    ''' </summary>
    Private Sub ReadXmlFile(ByVal ds As DataSet, ByVal path As String)
        Dim settings As New XmlReaderSettings()
        settings.DtdProcessing = DtdProcessing.Prohibit
        settings.XmlResolver = Nothing
        Using reader As XmlReader = XmlReader.Create(path, settings)
            ds.ReadXml(reader)
        End Using
    End Sub
    ''' <summary>
    ''' Reads the generated XML files in XMLPath and checks that the tax-paid and annexure sheets
    ''' carry the main form's first five key values. Returns False when the main form is missing or
    ''' any sheet differs, and shows the collected messages in a message box.
    ''' </summary>
    Public Function ValidateExcelData(ByVal XMLPath As String) As Boolean
        Dim msgError As String = String.Empty
        Dim dsTable As New DataSet
        Dim dtMainCert As New DataTable
        Dim dtTurnOver As New DataTable
        Dim dtTaxPaid As New DataTable
        Dim di As New IO.DirectoryInfo(Trim(XMLPath))
        Dim aryFi As IO.FileInfo() = di.GetFiles("*.xml")
        Dim fi As IO.FileInfo
        Dim Success As Boolean = True
        Dim Tin As String = String.Empty
        Dim FYear As String = String.Empty
        Dim TaxPeriod As String = String.Empty
        Dim Month As String = String.Empty
        Dim Qtr As String = String.Empty


        For Each fi In aryFi
            ' Names are matched case-insensitively, and only these four file names are read.
            ' Tables(0).Copy keeps each table's rows independent of dsTable, which is replaced for
            ' the next file.
            If UCase(fi.Name) = UCase("FormCSTMainForm.XML") Then
                dsTable = New DataSet
                dsTable.Clear()
                dsTable.Dispose()
                ReadXmlFile(dsTable, XMLPath & "\FormCSTMainForm.xml")
                dtMainCert = dsTable.Tables(0).Copy
            End If
            If UCase(fi.Name) = UCase("FORMCSTTAXPAID.XML") Then
                dsTable = New DataSet
                dsTable.Clear()
                dsTable.Dispose()
                ReadXmlFile(dsTable, XMLPath & "\FormCSTTaxPaid.xml")
                dtTaxPaid = dsTable.Tables(0).Copy
            End If
            ' Annexure A and Annexure B both load into dtTurnOver. If both files exist, whichever
            ' one the loop reaches last is the one compared.
            If UCase(fi.Name) = UCase("FormCST_AnnexureA.XML") Then
                dsTable = New DataSet
                dsTable.Clear()
                dsTable.Dispose()
                ReadXmlFile(dsTable, XMLPath & "\FormCST_AnnexureA.xml")
                dtTurnOver = dsTable.Tables(0).Copy
            End If
            If UCase(fi.Name) = UCase("FormCST_AnnexureB.XML") Then
                dsTable = New DataSet
                dsTable.Clear()
                dsTable.Dispose()
                ReadXmlFile(dsTable, XMLPath & "\FormCST_AnnexureB.xml")
                dtTurnOver = dsTable.Tables(0).Copy
            End If
        Next
        ' A missing main form is reported at once. The final check below then shows msgError again
        ' with the closing instruction added.
        If dtMainCert.Rows.Count = 0 Then
            msgError = msgError & ">> Main Form is Mandatory to upload" & vbCrLf
            MsgBox(msgError)
            Success = False
        End If

        If dtMainCert.Rows.Count > 0 Then
            ' Positions 0 to 4 follow the order in which the generator wrote the elements, so the
            ' main form's first five fields must be TIN, year, period, month and quarter.
            Tin = Trim(dtMainCert.Rows(0).Item(0).ToString())
            FYear = Trim(dtMainCert.Rows(0).Item(1).ToString())
            TaxPeriod = Trim(dtMainCert.Rows(0).Item(2).ToString())
            Month = Trim(dtMainCert.Rows(0).Item(3).ToString())
            Qtr = Trim(dtMainCert.Rows(0).Item(4).ToString())

        End If
        If dtTaxPaid.Rows.Count > 0 Then
            ' Values are compared as strings. The generators trimmed them before writing, so the
            ' tax-paid "0" and the main form's "0" match, but "00" would not match "0".
            If Not (dtTaxPaid.Rows(0).Item(0).ToString() = Tin) Or Not (dtTaxPaid.Rows(0).Item(1).ToString() = FYear) Or Not (dtTaxPaid.Rows(0).Item(2).ToString() = TaxPeriod) Or Not (dtTaxPaid.Rows(0).Item(3).ToString() = Month) Or Not (dtTaxPaid.Rows(0).Item(4).ToString() = Qtr) Then
                msgError = msgError & ">> Tin Number/Assessment Year/Tax Period/Month/Quarter  in Form CST TaxPaid Sheet does not Match with Main Form." & vbCrLf
                Success = False
            End If
        End If
        If dtTurnOver.Rows.Count > 0 Then
            If Not (dtTurnOver.Rows(0).Item(0).ToString() = Tin) Or Not (dtTurnOver.Rows(0).Item(1).ToString() = FYear) Or Not (dtTurnOver.Rows(0).Item(2).ToString() = TaxPeriod) Or Not (dtTurnOver.Rows(0).Item(3).ToString() = Month) Or Not (dtTurnOver.Rows(0).Item(4).ToString() = Qtr) Then
                msgError = msgError & ">> Tin Number/Assessment Year/Tax Period/Month/Quarter  in Form CST TurnOver Sheet does not Match with Main Form." & vbCrLf
                Success = False
            End If
        End If
        ' Any collected message fails the check, even if Success was already False, and the user
        ' sees one combined message box.
        If Len(Trim(msgError)) > 0 Then
            msgError = msgError & "Please Rectify these Errors,Validate and Create ZIP's Again and then try to Upload Files"
            MsgBox(msgError)
            Success = False
        End If
        Return Success
    End Function
    ''' <summary>
    ''' The opposite of FuncTin's dealer check: it fails when the value equals TinGlobal or matches
    ''' it once a leading zero is added. For example, with TinGlobal "01234567890", a value of
    ''' "1234567890" fails. Its length and numeric tests are the same as FuncTin's.
    ''' </summary>
    Public Function FuncSTin(ByVal DealerTin As String, ByVal FieldLength As Integer, ByVal FieldName As String) As String
        FuncError = ""
        If String.IsNullOrEmpty(DealerTin) Or DealerTin = "" Then
            FuncError = FuncError & FieldName & " cannot be Blank " & vbCrLf
        Else
            If DealerTin = TinGlobal Or "0" & DealerTin = TinGlobal Then
                FuncError = FuncError & " Invalid " & FieldName & ".Seller/Purchase TIN should be different from Dealer TIN" & vbCrLf
            End If
            If Not (Len(DealerTin) = FieldLength) Then
                If Not (Mid(DealerTin, 1, 1) = "0") And Len(DealerTin) = 10 Then
                    ExcelValue = "0" & DealerTin
                Else
                    FuncError = FuncError & " Length of " & FieldName & " Must be " & FieldLength & vbCrLf
                End If
            End If
            If Not (IsNumeric(DealerTin)) Then
                FuncError = FuncError & " " & FieldName & " Must be Numeric." & vbCrLf
            End If
        End If
        Return FuncError
    End Function
End Module
