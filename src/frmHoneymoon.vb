' Declares the generated half of a partial Windows Forms dialog that collects details for paired
' inbound and outbound trips: airports, airlines, flight numbers, departure times, terminals and
' dates, plus visa, vaccination, insurance and other free-text fields, with delete, cancel and
' update buttons. The constructor builds the controls before anything else touches them, and
' Dispose releases the component container before handing off to the base form. The public fields
' mMode and mlCatID are the state that callers can set.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmHoneymoon
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Every control is declared WithEvents, so event handlers elsewhere in the class can attach to
    ''' it with Handles clauses; each stays Nothing until the constructor's initialization assigns
    ''' it.
    ''' </summary>
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents txtInAirport As System.Windows.Forms.TextBox
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents txtOutAirport As System.Windows.Forms.TextBox
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents txtInAirline As System.Windows.Forms.TextBox
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents txtOutAirline As System.Windows.Forms.TextBox
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents txtInFltNum As System.Windows.Forms.TextBox
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents txtOutFltNum As System.Windows.Forms.TextBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents txtInDepTim As System.Windows.Forms.TextBox
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents txtOutDepTim As System.Windows.Forms.TextBox
    Friend WithEvents Label37 As System.Windows.Forms.Label
    Friend WithEvents Label38 As System.Windows.Forms.Label
    Friend WithEvents Label39 As System.Windows.Forms.Label
    Friend WithEvents txtInTerm As System.Windows.Forms.TextBox
    Friend WithEvents Label40 As System.Windows.Forms.Label
    Friend WithEvents txtOutTerm As System.Windows.Forms.TextBox
    Friend WithEvents Label41 As System.Windows.Forms.Label
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    ''' <summary>
    ''' Each DateTimePicker here has a matching CheckBox (datRetDat/chkRetDat, datDepDat/chkDepDat
    ''' and so on), so a date field can be shown alongside a separate on or off state.
    ''' </summary>
    Friend WithEvents datRetDat As System.Windows.Forms.DateTimePicker
    Friend WithEvents chkRetDat As System.Windows.Forms.CheckBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents datDepDat As System.Windows.Forms.DateTimePicker
    Friend WithEvents chkDepDat As System.Windows.Forms.CheckBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents txtIns As System.Windows.Forms.TextBox
    Friend WithEvents txtCurReq As System.Windows.Forms.TextBox
    Friend WithEvents Label44 As System.Windows.Forms.Label
    Friend WithEvents Label45 As System.Windows.Forms.Label
    Friend WithEvents txtWhatVac As System.Windows.Forms.TextBox
    Friend WithEvents txtVisaDet As System.Windows.Forms.TextBox
    Friend WithEvents Label42 As System.Windows.Forms.Label
    Friend WithEvents Label43 As System.Windows.Forms.Label
    Friend WithEvents datInDepDat As System.Windows.Forms.DateTimePicker
    Friend WithEvents chkInDepDat As System.Windows.Forms.CheckBox
    Friend WithEvents datOutDepDat As System.Windows.Forms.DateTimePicker
    Friend WithEvents chkOutDepDat As System.Windows.Forms.CheckBox
    Friend WithEvents datBkCon As System.Windows.Forms.DateTimePicker
    Friend WithEvents chkBkCon As System.Windows.Forms.CheckBox
    Friend WithEvents lblBkCon As System.Windows.Forms.Label
    Friend WithEvents chkVisa As System.Windows.Forms.CheckBox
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
    ''' mMode is public and starts as Nothing, so any code that reads it must allow for that until a
    ''' caller assigns a value.
    ''' </summary>
    Public mMode As String
    ''' <summary>
    ''' mlCatID defaults to 6 for every new instance unless a caller overwrites it.
    ''' </summary>
    Public mlCatID As Long = 6

    ''' <summary>
    ''' InitializeComponent must run first; until it does, every WithEvents control field is Nothing
    ''' and touching one would throw.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' When disposing is False, only the base class is called, and the managed component
            ' container is left alone.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Because this sits in Finally, the base form is always disposed, even if
            ' components.Dispose throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
