''' <summary>
''' Opens the window. The first command-line argument is the role code (D dealer, C service centre,
''' F facilitation centre); without one the designed layout stays.
''' </summary>
Module Program
    <STAThread()> _
    Sub Main(ByVal Args As String())
        If Args.Length > 0 Then MenuPage.SetUserType(Args(0))
        Application.Run(MenuPage)
    End Sub
End Module
