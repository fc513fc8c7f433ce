Imports System.Net.NetworkInformation

''' <summary>
''' Shows whether this machine has a network connection, as text and frame in green or red. It asks the network
''' interfaces only, so it never waits on a web request.
''' </summary>
Public Class ConnectStateView
    Inherits UserControl

    Protected ReadOnly StateLabel As New Label With {.Dock = DockStyle.Fill, .TextAlign = ContentAlignment.MiddleCenter}

    Public Sub New()
        Padding = New Padding(2)
        Controls.Add(StateLabel)
    End Sub

    Protected Overrides Sub OnLoad(ByVal e As EventArgs)
        MyBase.OnLoad(e)
        ShowState(NetworkInterface.GetIsNetworkAvailable())
    End Sub

    Protected Sub ShowState(ByVal Connected As Boolean)
        StateLabel.Text = If(Connected, "Network connected", "No network connection")
        StateLabel.ForeColor = If(Connected, Color.Green, Color.Red)
        BackColor = StateLabel.ForeColor
        StateLabel.BackColor = Color.Lavender
    End Sub
End Class

''' <summary>
''' The same indicator, with the check the window's timer calls.
''' </summary>
Public Class ConnectQualityView
    Inherits ConnectStateView

    Public Function CheckInetConnection() As Boolean
        CheckInetConnection = NetworkInterface.GetIsNetworkAvailable()
        ShowState(CheckInetConnection)
    End Function
End Class
