' Declares the controls and two public fields of a Windows Forms dialog, and handles its
' construction and disposal. Most controls are pairs of text boxes, one ending in Num and one in
' Des, each near a label. There are also a date picker with a check box, three radio buttons, and
' Update, Cancel and Delete buttons. The constructor calls InitializeComponent, and Dispose
' releases the components container before the base form cleans up.
Imports System.Data.SqlClient
Imports PrireVel.Scripts
Imports CrystalDecisions.Shared
Imports CrystalDecisions.CrystalReports.Engine

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmFlowers
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Friend lets other code in the same assembly reach each control, and WithEvents re-attaches
    ''' any Handles-clause handlers whenever the field is given a new control.
    ''' </summary>
    Friend WithEvents txtDelWho As System.Windows.Forms.TextBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents datDelDat As System.Windows.Forms.DateTimePicker
    Friend WithEvents chkDelDat As System.Windows.Forms.CheckBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    ''' <summary>
    ''' Each Num and Des pair shares a stem, such as Pew, Reg or Altar, and nothing in this class
    ''' links a pair to the label declared beside it.
    ''' </summary>
    Friend WithEvents txtPewDes As System.Windows.Forms.TextBox
    Friend WithEvents txtPewNum As System.Windows.Forms.TextBox
    Friend WithEvents Label38 As System.Windows.Forms.Label
    Friend WithEvents txtRegDes As System.Windows.Forms.TextBox
    Friend WithEvents txtRegNum As System.Windows.Forms.TextBox
    Friend WithEvents Label39 As System.Windows.Forms.Label
    Friend WithEvents txtAltarDes As System.Windows.Forms.TextBox
    Friend WithEvents txtAltarNum As System.Windows.Forms.TextBox
    Friend WithEvents Label40 As System.Windows.Forms.Label
    Friend WithEvents txtButDes As System.Windows.Forms.TextBox
    Friend WithEvents txtButNum As System.Windows.Forms.TextBox
    Friend WithEvents Label41 As System.Windows.Forms.Label
    Friend WithEvents txtCakeDes As System.Windows.Forms.TextBox
    Friend WithEvents txtCakeNum As System.Windows.Forms.TextBox
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents txtFGPosDes As System.Windows.Forms.TextBox
    Friend WithEvents txtFGPosNum As System.Windows.Forms.TextBox
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents txtTableDes As System.Windows.Forms.TextBox
    Friend WithEvents txtTableNum As System.Windows.Forms.TextBox
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents txtBMBouDes As System.Windows.Forms.TextBox
    Friend WithEvents txtBMBouNum As System.Windows.Forms.TextBox
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txtRecDes As System.Windows.Forms.TextBox
    Friend WithEvents txtRecNum As System.Windows.Forms.TextBox
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents txtBBouDes As System.Windows.Forms.TextBox
    Friend WithEvents txtBBouNum As System.Windows.Forms.TextBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    ''' <summary>
    ''' Windows Forms lets only one radio button per parent container be checked, so whether rad1 to
    ''' rad3 exclude each other depends on where they are placed.
    ''' </summary>
    Friend WithEvents rad3 As System.Windows.Forms.RadioButton
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents rad1 As System.Windows.Forms.RadioButton
    Friend WithEvents rad2 As System.Windows.Forms.RadioButton
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents btnDelete As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnUpdate As System.Windows.Forms.Button

    ''' <summary>
    ''' These are public fields rather than properties, so any caller can assign them without
    ''' validation.
    ''' </summary>
    Public mMode As String
    Public mlCatID As Long

    ''' <summary>
    ''' DebuggerNonUserCode makes the debugger step over this constructor by default.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try and Finally make MyBase.Dispose run even if disposing the container throws.
        Try
            ' The container is only disposed on an explicit Dispose call, where disposing is True,
            ' and only if it exists.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub
End Class
