' Declares the designer-held controls of a Windows Forms window with numbered entry groups (2 to 4
' shown), each with a masked value box, due and paid date pickers, a paid check box and a text
' box, plus further check boxes, a back button and a tooltip. The constructor calls
' InitializeComponent, and Dispose releases the components container before the base form cleans
' up.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmCosts
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets methods with Handles clauses bind to these controls, and Friend exposes them
    ''' to other code in the same assembly.
    ''' </summary>
    Friend WithEvents Label12 As Label
    Friend WithEvents txtValue4 As MaskedTextBox
    Friend WithEvents datDue4 As DateTimePicker
    Friend WithEvents datPaid4 As DateTimePicker
    Friend WithEvents chkPaid4 As CheckBox
    Friend WithEvents Label28 As Label
    Friend WithEvents Label29 As Label
    Friend WithEvents Label30 As Label
    Friend WithEvents txtBy4 As TextBox
    Friend WithEvents Label31 As Label
    Friend WithEvents txtValue3 As MaskedTextBox
    Friend WithEvents datDue3 As DateTimePicker
    Friend WithEvents datPaid3 As DateTimePicker
    Friend WithEvents chkPaid3 As CheckBox
    Friend WithEvents Label32 As Label
    Friend WithEvents Label33 As Label
    Friend WithEvents Label34 As Label
    Friend WithEvents txtBy3 As TextBox
    Friend WithEvents Label37 As Label
    Friend WithEvents txtValue2 As MaskedTextBox
    Friend WithEvents datDue2 As DateTimePicker
    Friend WithEvents datPaid2 As DateTimePicker
    Friend WithEvents chkPaid2 As CheckBox
    Friend WithEvents Label16 As Label
    Friend WithEvents Label25 As Label
    Friend WithEvents Label26 As Label
    Friend WithEvents txtBy2 As TextBox
    Friend WithEvents Label27 As Label
    Friend WithEvents ToolTip1 As ToolTip
    Friend WithEvents btnBack4 As Button
    Friend WithEvents chkAddPay4BG As CheckBox
    Friend WithEvents Label40 As Label
    Friend WithEvents chkAddPay2BG As CheckBox
    Friend WithEvents Label39 As Label
    Friend WithEvents chkAddPay3BG As CheckBox
    Friend WithEvents Label38 As Label
    Friend WithEvents chkAddPay1BG As CheckBox
    Friend WithEvents Label2 As Label
    Friend WithEvents chkBalPayBG As CheckBox
    Friend WithEvents Label42 As Label
    Friend WithEvents chkDepPayBG As CheckBox
    Friend WithEvents Label41 As Label
    Friend WithEvents chkRemainingDue As CheckBox
    Friend WithEvents chkDepositDue As CheckBox
    Friend WithEvents chkDue4 As CheckBox
    Friend WithEvents chkDue3 As CheckBox
    Friend WithEvents chkDue2 As CheckBox
    Friend WithEvents chkDue1 As CheckBox
    Friend WithEvents Label23 As Label

    ''' <summary>
    ''' Public and not set by the constructor, so it stays Nothing until a caller assigns it.
    ''' </summary>
    Public mMode As String

    ''' <summary>
    ''' Until InitializeComponent runs, every control field above is still Nothing.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes the base Dispose run even if disposing the container throws.
        Try
            ' The container is skipped when it is Nothing, and also when disposing is False.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
