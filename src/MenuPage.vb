' Declares the designer-managed side of the form: a constructor that runs InitializeComponent, a
' Dispose override that releases the component container before the base form, and the WithEvents
' fields for its controls. Alongside these it keeps per-instance data-access state (an OLE DB
' connection, command, data adapter and data table created with the form), plus two helper objects
' and a validity flag, all visible to every method of the class. Nothing here opens a connection
' or runs a query; those objects start empty and unconnected.
Imports System.ComponentModel
Imports System.Data.OleDb

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class MenuPage
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The WithEvents control fields below stay Nothing until assigned, so code that touches a
    ''' control must run after this call.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally makes MyBase.Dispose run even if disposing the component container throws.
        Try
            ' When disposing is False the call comes from finalization, so managed components are
            ' left alone; components can also be Nothing if the container was never created.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' The base form releases its own window handle and child controls here.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Because these fields are WithEvents, assigning a control to one hooks up any Handles-clause
    ''' handlers for it, and reassigning it unhooks them from the old control.
    ''' </summary>
    Friend WithEvents ConnectQualityView1 As ReturnFormCST.ConnectQualityView
    Friend WithEvents ConnectStateView1 As ReturnFormCST.ConnectStateView
    Friend WithEvents GroupBox10 As System.Windows.Forms.GroupBox
    Friend WithEvents ChkFCRC_ZeroReturn As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox9 As System.Windows.Forms.GroupBox
    Friend WithEvents FC_ComboQuarter As System.Windows.Forms.ComboBox
    Friend WithEvents FC_ComboMonth As System.Windows.Forms.ComboBox
    Friend WithEvents FCRC_RBQuarter As System.Windows.Forms.RadioButton
    Friend WithEvents FCRC_RBMonth As System.Windows.Forms.RadioButton
    Friend WithEvents FCRC_RBYear As System.Windows.Forms.RadioButton
    Friend WithEvents txtFCRC_Panno As System.Windows.Forms.TextBox
    Friend WithEvents Label66 As System.Windows.Forms.Label
    Friend WithEvents Label71 As System.Windows.Forms.Label
    Friend WithEvents txtFCRC_Tinno As System.Windows.Forms.TextBox
    Friend WithEvents txtFCRC_challanamt As System.Windows.Forms.TextBox
    Friend WithEvents Label68 As System.Windows.Forms.Label
    Friend WithEvents Label67 As System.Windows.Forms.Label
    Friend WithEvents Label69 As System.Windows.Forms.Label
    Friend WithEvents FC_ComboAssYear As System.Windows.Forms.ComboBox
    Friend WithEvents Label65 As System.Windows.Forms.Label
    Friend WithEvents GroupBoxFCRPT As System.Windows.Forms.GroupBox
    Friend WithEvents Label58 As System.Windows.Forms.Label
    Friend WithEvents Label60 As System.Windows.Forms.Label
    Friend WithEvents txtRptNFCpwd As System.Windows.Forms.TextBox
    Friend WithEvents txtRptNFCID As System.Windows.Forms.TextBox
    Friend WithEvents GroupBoxCSCRPT As System.Windows.Forms.GroupBox
    Friend WithEvents TextBox12 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox13 As System.Windows.Forms.TextBox
    Friend WithEvents Label61 As System.Windows.Forms.Label
    Friend WithEvents Label62 As System.Windows.Forms.Label
    Friend WithEvents Label64 As System.Windows.Forms.Label
    Friend WithEvents GroupBox7 As System.Windows.Forms.GroupBox
    Friend WithEvents btnRptAck As System.Windows.Forms.Button
    Friend WithEvents txtRptReceiptNo As System.Windows.Forms.TextBox
    Friend WithEvents Label63 As System.Windows.Forms.Label
    Friend WithEvents PB6 As System.Windows.Forms.PictureBox
    Friend WithEvents PB5 As System.Windows.Forms.PictureBox
    Friend WithEvents PB4 As System.Windows.Forms.PictureBox
    Friend WithEvents PB3 As System.Windows.Forms.PictureBox
    Friend WithEvents PB2 As System.Windows.Forms.PictureBox
    Friend WithEvents PB1 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents GroupBoxDealer As System.Windows.Forms.GroupBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents GroupBoxCSC As System.Windows.Forms.GroupBox
    Friend WithEvents txtRefNo As System.Windows.Forms.TextBox
    Friend WithEvents txtVLEID As System.Windows.Forms.TextBox
    Friend WithEvents Label57 As System.Windows.Forms.Label
    Friend WithEvents Label56 As System.Windows.Forms.Label
    Friend WithEvents GroupBoxFC As System.Windows.Forms.GroupBox
    Friend WithEvents Label77 As System.Windows.Forms.Label
    Friend WithEvents Label78 As System.Windows.Forms.Label
    Friend WithEvents txtFCUP_Pwd As System.Windows.Forms.TextBox
    Friend WithEvents txtFCUP_UserId As System.Windows.Forms.TextBox
    Friend WithEvents txtUPwd As System.Windows.Forms.TextBox
    Friend WithEvents lnkFCUP_PrintReport As System.Windows.Forms.LinkLabel
    Friend WithEvents PictureBox8 As System.Windows.Forms.PictureBox

    ''' <summary>
    ''' DBConnection and SQL hold Nothing until some method assigns them.
    ''' </summary>
    Dim DBConnection As String
    Dim SQL As String
    ''' <summary>
    ''' These four objects are created once per form instance and shared by every method that uses
    ''' them, so a query that reuses Comm or dt replaces the previous command text or rows.
    ''' </summary>
    Dim Conn As New OleDbConnection
    Dim Comm As New OleDbCommand
    Dim da As New OleDbDataAdapter
    Dim dt As New DataTable
    Dim SqlDataFunctions As New DataFunctions
    Dim FileUploadRef As New FileUpload.UploadXmlFile
    ''' <summary>
    ''' Starts False for each new form.
    ''' </summary>
    Dim IsValid As Boolean = False

    ''' <summary>
    ''' Const values are copied into any caller at compile time, so a change here reaches other
    ''' assemblies only after they are rebuilt.
    ''' </summary>
    Public Const ToolVersion As String = "TOOL12.0"   ' For Final Tool Version

End Class
