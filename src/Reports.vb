Imports System.IO
Imports iTextSharp.text
Imports iTextSharp.text.pdf

''' <summary>
''' Writes the facilitation centre's receipts as PDF files on the user's Desktop. Each file holds a
''' title for the receipt kind, the receipt number and every column of every row of the "Data"
''' table the service returned. The file name is the receipt kind followed by the receipt number.
''' </summary>
Public Class Reports

    Public Sub FCRC_PrintTemporaryReceipt(ByVal ds As DataSet, ByVal ReceiptNo As String)
        WriteReceipt("Temporary Receipt", ds, ReceiptNo, Nothing)
    End Sub

    Public Sub FC_PrintAckReceipt(ByVal ds As DataSet, ByVal ReceiptNo As String, ByVal UserId As String)
        WriteReceipt("Acknowledgement Receipt", ds, ReceiptNo, UserId)
    End Sub

    Private Sub WriteReceipt(ByVal Kind As String, ByVal ds As DataSet, ByVal ReceiptNo As String, ByVal UserId As String)
        Dim Desktop As String = Environment.GetFolderPath(Environment.SpecialFolder.Desktop)
        Directory.CreateDirectory(Desktop)
        Using Output As New FileStream(Path.Combine(Desktop, Kind.Replace(" ", "") & "_" & ReceiptNo & ".pdf"), FileMode.Create)
            Dim Pdf As New Document(PageSize.A4)
            PdfWriter.GetInstance(Pdf, Output)
            Pdf.Open()
            Pdf.Add(New Paragraph("Form CST - " & Kind, FontFactory.GetFont(FontFactory.HELVETICA_BOLD, 16)))
            Pdf.Add(New Paragraph("Receipt Number : " & ReceiptNo))
            If UserId IsNot Nothing Then Pdf.Add(New Paragraph("Facilitation Centre User : " & UserId))
            For Each Row As DataRow In ds.Tables("Data").Rows
                Dim Cells As New PdfPTable(2)
                Cells.SpacingBefore = 12
                For Each Column As DataColumn In ds.Tables("Data").Columns
                    Cells.AddCell(Column.ColumnName)
                    Cells.AddCell(Row(Column).ToString())
                Next
                Pdf.Add(Cells)
            Next
            Pdf.Close()
        End Using
    End Sub
End Class
