Imports System.Data.OleDb

''' <summary>
''' Reads a sheet of the return workbook. HDR=YES makes the sheet's first row the column names, so
''' the rows of the returned table start at the second spreadsheet row.
''' </summary>
Public Class DataFunctions

    Public Function LoadData(ByVal file As String, ByVal SQL As String, ByVal TableName As String) As DataTable
        Dim objData As New DataSet
        Dim objOleDBConnection As New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & file & ";Extended Properties=""Excel 8.0;HDR=YES;IMEX=1;"";Persist Security Info=False")
        Dim objOleDBDataAdapter As New OleDbDataAdapter

        objOleDBConnection.Open()
        objOleDBDataAdapter.SelectCommand = New OleDbCommand(SQL, objOleDBConnection)
        objOleDBDataAdapter.Fill(objData, TableName)
        objOleDBConnection.Close()
        Return objData.Tables(TableName)
    End Function
End Class
