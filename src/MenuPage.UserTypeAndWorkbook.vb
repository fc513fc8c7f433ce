' Adapts the menu form to a one-letter user type and lets the user pick a workbook file.
' SetUserType removes tab pages and hides group boxes for the types "F", "C" and "D", and any
' other value leaves the form as it is. The link handler opens a file dialog, shows the chosen
' path in TextBox1 and stores its folder in the shared Validate.DIRName field.
Partial Public Class MenuPage
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Matching is exact and case-sensitive, so "f" or "" falls through every branch and leaves all
    ''' tabs and group boxes in place.
    ''' </summary>
    Friend Sub SetUserType(ByVal UserType As String)
        If UserType = "F" Then

            TabControl1.TabPages.Remove(TabPage2)
            TabControl1.TabPages.Remove(TabPage4)
            TabControl1.TabPages.Remove(TabPage5)

            ' "F" users keep TabPage3 but see it relabelled for uploads, and the leading spaces
            ' with centre alignment position Label24's heading.
            TabPage3.Text = "Upload Files"
            Label24.Text = "              Upload Files"
            Label24.TextAlign = ContentAlignment.MiddleCenter
            GroupBoxDealer.Visible = False
            GroupBoxCSC.Visible = False
            GroupBoxCSCRPT.Visible = False
            Label18.Text = "Please enter Temporary Receipt Number :"
        ElseIf UserType = "C" Then
            TabControl1.TabPages.Remove(TabPage2)
            TabControl1.TabPages.Remove(TabPage4)
            TabControl1.TabPages.Remove(TabPage5)
            TabControl1.TabPages.Remove(TabPage7)
            GroupBoxDealer.Visible = False
            GroupBoxFC.Visible = False
            GroupBoxFCRPT.Visible = False

        ElseIf UserType = "D" Then
            ' "D" is the only type that keeps TabPage2, TabPage4, TabPage5 and the dealer group
            ' box.
            TabControl1.TabPages.Remove(TabPage6)
            TabControl1.TabPages.Remove(TabPage7)
            GroupBoxCSC.Visible = False
            GroupBoxFC.Visible = False

        End If

    End Sub

    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        OpenFileDialog1.InitialDirectory = Application.StartupPath
        ' The first filter entry matches only a file named exactly FormCST.xls, while "All files"
        ' allows any file.
        OpenFileDialog1.Filter = "VAT Excel Files|FormCST.xls|All files|*.*"
        If OpenFileDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            TextBox1.Text = OpenFileDialog1.FileName
            ' Only the folder is stored here, and if the dialog is cancelled neither the text box
            ' nor DIRName changes.
            Global.ReturnFormCST.Validate.DIRName = System.IO.Path.GetDirectoryName(OpenFileDialog1.FileName)
        End If
    End Sub
End Class
