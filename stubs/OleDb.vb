' Stand-in for System.Data.OleDb with the Jet Excel provider: the provider is a Windows DLL and
' Mono's OleDb is not implemented. It reads the .xls or .xlsx named by "Data Source" with
' ExcelDataReader and answers "SELECT [TOP n] * FROM [Sheet$]"; HDR=YES takes the column names
' from the first row, HDR=NO names the columns F1, F2, ... as Jet does.
Imports System.Text.RegularExpressions
Imports ExcelDataReader

Namespace Global.System.Data.OleDb

    Public Class OleDbConnection
        Public Property ConnectionString As String
        Private IsOpen As Boolean

        Public Sub New()
        End Sub

        Public Sub New(ByVal ConnectionString As String)
            Me.ConnectionString = ConnectionString
        End Sub

        Friend ReadOnly Property DataSource As String
            Get
                Return Regex.Match(ConnectionString, "Data Source=([^;]*)", RegexOptions.IgnoreCase).Groups(1).Value.Trim()
            End Get
        End Property

        Friend ReadOnly Property HasHeader As Boolean
            Get
                Return Not Regex.IsMatch(ConnectionString, "HDR\s*=\s*NO", RegexOptions.IgnoreCase)
            End Get
        End Property

        Public Sub Open()
            If String.IsNullOrEmpty(ConnectionString) Then Throw New InvalidOperationException("The ConnectionString property has not been initialized.")
            If Not IO.File.Exists(DataSource) Then Throw New IO.FileNotFoundException("Could not find file '" & DataSource & "'.", DataSource)
            ' Opening twice is allowed here, whereas OleDbConnection.Open throws
            ' InvalidOperationException on a connection that is already open.
            IsOpen = True
        End Sub

        Public Sub Close()
            IsOpen = False
        End Sub

        ''' <summary>
        ''' Reads one sheet into Table: every cell as ExcelDataReader gives it (String, Double,
        ''' DateTime, Boolean), an empty cell as DBNull. Blank rows at the end of the sheet are
        ''' dropped, blank rows between data are kept.
        ''' </summary>
        Friend Sub ReadSheet(ByVal Sheet As String, ByVal Top As Integer, ByVal Table As DataTable)
            If Not IsOpen Then Throw New InvalidOperationException("ExecuteReader requires an open and available Connection.")
            Using Stream = IO.File.Open(DataSource, IO.FileMode.Open, IO.FileAccess.Read, IO.FileShare.ReadWrite)
                Using Reader = ExcelReaderFactory.CreateReader(Stream)
                    Do
                        If String.Equals(Reader.Name, Sheet, StringComparison.OrdinalIgnoreCase) Then
                            Dim Rows As New List(Of Object())
                            Do While Reader.Read()
                                Dim Cells(Reader.FieldCount - 1) As Object
                                For i As Integer = 0 To Reader.FieldCount - 1
                                    Cells(i) = Reader.GetValue(i)
                                    If TypeOf Cells(i) Is String AndAlso CStr(Cells(i)) = "" Then Cells(i) = Nothing
                                Next
                                Rows.Add(Cells)
                            Loop
                            Do While Rows.Count > 0 AndAlso Rows(Rows.Count - 1).All(Function(Cell) Cell Is Nothing)
                                Rows.RemoveAt(Rows.Count - 1)
                            Loop
                            Dim Width As Integer = If(Rows.Count = 0, 0, Rows.Max(Function(Row) Row.Length))
                            For i As Integer = Table.Columns.Count To Width - 1
                                Dim Name As String = "F" & (i + 1)
                                If HasHeader AndAlso i < Rows(0).Length AndAlso Rows(0)(i) IsNot Nothing Then Name = CStr(Rows(0)(i))
                                ' Repeated names become Name, Name1, Name11, where a data adapter
                                ' numbers them Name1, Name2.
                                Do While Table.Columns.Contains(Name)
                                    Name &= "1"
                                Loop
                                ' Every column is typed Object, where the Jet provider gives each
                                ' column one type guessed from its first rows.
                                Table.Columns.Add(Name, GetType(Object))
                            Next
                            Dim First As Integer = If(HasHeader, 1, 0)
                            For r As Integer = First To If(Top >= 0, Math.Min(Rows.Count, First + Top), Rows.Count) - 1
                                Dim Row As DataRow = Table.NewRow()
                                For i As Integer = 0 To Rows(r).Length - 1
                                    Row(i) = If(Rows(r)(i), DBNull.Value)
                                Next
                                Table.Rows.Add(Row)
                            Next
                            Return
                        End If
                    Loop While Reader.NextResult()
                End Using
            End Using
            Throw New InvalidOperationException("The Microsoft Jet database engine could not find the object '" & Sheet & "$'.  Make sure the object exists and that you spell its name and the path name correctly.")
        End Sub
    End Class

    Public Class OleDbCommand
        Public Property CommandText As String
        Public Property Connection As OleDbConnection

        Public Sub New()
        End Sub

        Public Sub New(ByVal CommandText As String, ByVal Connection As OleDbConnection)
            Me.CommandText = CommandText
            Me.Connection = Connection
        End Sub
    End Class

    Public Class OleDbDataAdapter
        Public Property SelectCommand As OleDbCommand

        ''' <summary>
        ''' Runs SelectCommand into the table SrcTable of DataSet, creating it when missing.
        ''' </summary>
        Public Function Fill(ByVal DataSet As DataSet, ByVal SrcTable As String) As Integer
            Dim Query As Match = Regex.Match(SelectCommand.CommandText, "^\s*SELECT\s+(?:TOP\s+(\d+)\s+)?\*\s+FROM\s+\[(.+)\$\]\s*;?\s*$", RegexOptions.IgnoreCase)
            If Not Query.Success Then Throw New InvalidOperationException("Syntax not supported by the Excel stand-in: " & SelectCommand.CommandText)
            If Not DataSet.Tables.Contains(SrcTable) Then DataSet.Tables.Add(SrcTable)
            Dim Before As Integer = DataSet.Tables(SrcTable).Rows.Count
            ' Unlike OleDbDataAdapter.Fill, which opens a closed connection itself and closes it
            ' afterwards, this throws when Open was not called first.
            SelectCommand.Connection.ReadSheet(Query.Groups(2).Value, If(Query.Groups(1).Success, CInt(Query.Groups(1).Value), -1), DataSet.Tables(SrcTable))
            Return DataSet.Tables(SrcTable).Rows.Count - Before
        End Function
    End Class
End Namespace
