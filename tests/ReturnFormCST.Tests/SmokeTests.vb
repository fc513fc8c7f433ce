Public Class SmokeTests
    <Fact>
    Public Sub DealerKeepsItsTabs()
        Dim Form As New ReturnFormCST.MenuPage()
        Form.SetUserType("D")
        Assert.Equal(5, Form.TabControl1.TabPages.Count)
    End Sub
End Class
