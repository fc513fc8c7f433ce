Imports System.Net.NetworkInformation

Public Class ConnectionTests
    ''' <summary>
    ''' The expectation is computed from NetworkInterface.GetIsNetworkAvailable on the same machine,
    ''' so the test holds online and offline alike. The view's first child control must show the
    ''' matching text.
    ''' </summary>
    <Fact>
    Public Sub TheIndicatorShowsTheMachinesNetworkState()
        OnUi(Sub()
                 Using View As New ReturnFormCST.ConnectQualityView()
                     Dim Connected As Boolean = NetworkInterface.GetIsNetworkAvailable()
                     Assert.Equal(Connected, View.CheckInetConnection())
                     Assert.Equal(If(Connected, "Network connected", "No network connection"), View.Controls(0).Text)
                 End Using
             End Sub)
    End Sub
End Class
