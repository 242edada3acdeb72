' Declares the designer side of a Windows Forms dialog: its labels, text boxes, check box, radio
' buttons, tooltip and the Update, Cancel and Delete buttons, plus two public fields a caller can
' set. The constructor builds the controls through InitializeComponent. Dispose releases the
' component container before the base form cleans up.
Imports System.Data.SqlClient

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmBreakfast
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Each control is declared WithEvents, so any handler written with a Handles clause for it is
    ''' attached as soon as the field is assigned. Most text boxes come in pairs whose names end in
    ''' Num and Des, each pair sitting next to its own label.
    ''' </summary>
    Friend WithEvents txtSpeech As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents chkToast As System.Windows.Forms.CheckBox
    Friend WithEvents txtItem As System.Windows.Forms.TextBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents txtTabDes As System.Windows.Forms.TextBox
    Friend WithEvents txtTabNum As System.Windows.Forms.TextBox
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents txtBalDes As System.Windows.Forms.TextBox
    Friend WithEvents txtBalNum As System.Windows.Forms.TextBox
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents txtCardDes As System.Windows.Forms.TextBox
    Friend WithEvents txtCardNum As System.Windows.Forms.TextBox
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents txtConDes As System.Windows.Forms.TextBox
    Friend WithEvents txtConNum As System.Windows.Forms.TextBox
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents txtCamDes As System.Windows.Forms.TextBox
    Friend WithEvents txtCamNum As System.Windows.Forms.TextBox
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents txtFavDes As System.Windows.Forms.TextBox
    Friend WithEvents txtFavNum As System.Windows.Forms.TextBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents txtCCovDes As System.Windows.Forms.TextBox
    Friend WithEvents txtCCovNum As System.Windows.Forms.TextBox
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents txtCovDes As System.Windows.Forms.TextBox
    Friend WithEvents txtCovNum As System.Windows.Forms.TextBox
    Friend WithEvents Label37 As System.Windows.Forms.Label
    Friend WithEvents txtNapDes As System.Windows.Forms.TextBox
    Friend WithEvents txtNapNum As System.Windows.Forms.TextBox
    Friend WithEvents Label39 As System.Windows.Forms.Label
    Friend WithEvents txtCenDes As System.Windows.Forms.TextBox
    Friend WithEvents txtCenNum As System.Windows.Forms.TextBox
    Friend WithEvents Label40 As System.Windows.Forms.Label
    Friend WithEvents txtCanDes As System.Windows.Forms.TextBox
    Friend WithEvents txtCanNum As System.Windows.Forms.TextBox
    Friend WithEvents Label41 As System.Windows.Forms.Label
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    ''' <summary>
    ''' Radio buttons that share one parent container are mutually exclusive, so checking one of
    ''' rad1 to rad3 clears the others in that container.
    ''' </summary>
    Friend WithEvents rad3 As System.Windows.Forms.RadioButton
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents rad1 As System.Windows.Forms.RadioButton
    Friend WithEvents rad2 As System.Windows.Forms.RadioButton
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents btnUpdate As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnDelete As System.Windows.Forms.Button

    ''' <summary>
    ''' mMode stays Nothing until a caller assigns it. mlCatID starts at 3 unless changed. Both are
    ''' public so they can be set before the form is shown.
    ''' </summary>
    Public mMode As String
    Public mlCatID As Long = 3

    ''' <summary>
    ''' InitializeComponent must run first, because every control field above is Nothing until it
    ''' has run.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally makes sure the base form is still disposed even if disposing the components
        ' throws.
        Try
            ' When disposing is False the call comes from the finalizer, so managed components are
            ' left alone. A form with no components has components set to Nothing, which this
            ' check also skips.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' The base Form disposal releases the window handle and the child controls.
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
