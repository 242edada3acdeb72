' Windows Forms dialog class built with the designer: the constructor runs InitializeComponent to
' create the labels, combo boxes, text boxes, date pickers with check boxes, radio buttons and
' three buttons held in these fields. Because the fields are declared WithEvents, handlers
' elsewhere in the partial class can attach to their events with Handles clauses. Dispose releases
' the designer's components container before the base form tears itself down.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmMaleWear
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Friend scope lets any code in the assembly reach these controls directly, not just this
    ''' form.
    ''' </summary>
    Friend WithEvents Label51 As System.Windows.Forms.Label
    Friend WithEvents cboFotGHB As System.Windows.Forms.ComboBox
    Friend WithEvents txtFotGNum As System.Windows.Forms.TextBox
    Friend WithEvents txtFotGDes As System.Windows.Forms.TextBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents cboFotBHB As System.Windows.Forms.ComboBox
    Friend WithEvents txtFotBNum As System.Windows.Forms.TextBox
    Friend WithEvents txtFotBDes As System.Windows.Forms.TextBox
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents cboBMHB As System.Windows.Forms.ComboBox
    Friend WithEvents txtBMNum As System.Windows.Forms.TextBox
    Friend WithEvents txtBMDes As System.Windows.Forms.TextBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents cboGroomHB As System.Windows.Forms.ComboBox
    ''' <summary>
    ''' Each DateTimePicker here is declared next to a CheckBox of the same suffix.
    ''' </summary>
    Friend WithEvents datPurDat As System.Windows.Forms.DateTimePicker
    Friend WithEvents chkPurDat As System.Windows.Forms.CheckBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents datFitDat As System.Windows.Forms.DateTimePicker
    Friend WithEvents chkFitDat As System.Windows.Forms.CheckBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents cboOtherHB As System.Windows.Forms.ComboBox
    Friend WithEvents txtOtherNum As System.Windows.Forms.TextBox
    Friend WithEvents txtOtherDes As System.Windows.Forms.TextBox
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents cboUsherHB As System.Windows.Forms.ComboBox
    Friend WithEvents txtUsherNum As System.Windows.Forms.TextBox
    Friend WithEvents txtUsherDes As System.Windows.Forms.TextBox
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents txtRetWho As System.Windows.Forms.TextBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents cboDelCol As System.Windows.Forms.ComboBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents txtDelInfo As System.Windows.Forms.TextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents txtDelWho As System.Windows.Forms.TextBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    ''' <summary>
    ''' Windows Forms makes radio buttons that share a parent container mutually exclusive, so
    ''' whether rad1, rad2 and rad3 exclude each other depends on where they are placed.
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
    ''' These are plain public fields, so any code holding the form can set them, and nothing is
    ''' notified when they change.
    ''' </summary>
    Public mMode As String
    Public mlCatID As Long

    ''' <summary>
    ''' Every control field stays Nothing until InitializeComponent runs, so it must come first in
    ''' the constructor.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Finally makes sure the base form is disposed even if disposing the container throws.
        Try
            ' The container is only disposed on an explicit Dispose call (disposing True) and only
            ' when it was created.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
