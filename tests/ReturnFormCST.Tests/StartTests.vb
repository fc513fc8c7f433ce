''' <summary>
''' Runs the program's Main on the UI thread with a given command line and reports which tabs its
''' menu window shows, in order. A 200 ms timer is started before Main so that its tick fires once
''' the window's message loop is running. The tick stops the timer, joins the tab names and closes
''' the window so that Main can return. The test fixes the tab sets for role codes D, C, F and for
''' no argument.
''' </summary>
Public Class StartTests
    ''' <summary>
    ''' Starts the program as its command line does and reads the tabs of the window it opens.
    ''' </summary>
    Private Shared Function TabsAtStart(ByVal ParamArray Args As String()) As String
        Dim Tabs As String = Nothing
        OnUi(Sub()
                 Dim Look As New Timer With {.Interval = 200}
                 AddHandler Look.Tick, Sub()
                                           Look.Stop()
                                           Dim Window As ReturnFormCST.MenuPage = ReturnFormCST.My.MyProject.Forms.MenuPage
                                           Tabs = String.Join(",", Window.TabControl1.TabPages.Cast(Of TabPage)().Select(Function(Page) Page.Name))
                                           Window.Close()
                                       End Sub
                 Look.Start()
                 ReturnFormCST.Program.Main(Args)
                 Look.Dispose()
             End Sub)
        Return Tabs
    End Function

    <Fact>
    Public Sub TheRoleCodeChoosesTheTabs()
        Assert.Equal("TabPage1,TabPage2,TabPage3,TabPage4,TabPage5", TabsAtStart("D"))
        Assert.Equal("TabPage6,TabPage1,TabPage3", TabsAtStart("C"))
        Assert.Equal("TabPage6,TabPage1,TabPage3,TabPage7", TabsAtStart("F"))
        Assert.Equal("TabPage6,TabPage1,TabPage2,TabPage3,TabPage4,TabPage5,TabPage7", TabsAtStart())
    End Sub
End Class
