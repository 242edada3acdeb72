' Holds the designer-side half of a supplier form: it declares the form's controls, dialogs and
' helper components as fields, builds them through InitializeComponent when the form is
' constructed, and releases the component container when the form is disposed. Every control field
' is declared WithEvents, so event handlers can attach to them through Handles clauses.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmSuppliers
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Friend makes each control reachable from other code in the same assembly, not only from this
    ''' form.
    ''' </summary>
    Friend WithEvents lblSupNam2 As System.Windows.Forms.Label
    Friend WithEvents btnMainMenu5 As System.Windows.Forms.Button
    Friend WithEvents btnBack4 As System.Windows.Forms.Button
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents grdDocs As System.Windows.Forms.DataGridView
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents btnSelectFile As System.Windows.Forms.Button
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents txtDocDes As System.Windows.Forms.TextBox
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents txtFilePath As System.Windows.Forms.TextBox
    Friend WithEvents btnViewDoc As System.Windows.Forms.Button
    Friend WithEvents btnDeleteDoc As System.Windows.Forms.Button
    Friend WithEvents btnSaveDoc As System.Windows.Forms.Button
    Friend WithEvents pnlExport As System.Windows.Forms.Panel
    Friend WithEvents radExpAll As System.Windows.Forms.RadioButton
    Friend WithEvents radExpNam As System.Windows.Forms.RadioButton
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents btnBack5 As System.Windows.Forms.Button
    Friend WithEvents btnExport As System.Windows.Forms.Button
    Friend WithEvents btnMainMenu6 As System.Windows.Forms.Button
    Friend WithEvents HelpProvider1 As System.Windows.Forms.HelpProvider
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents lblWeddingDate As System.Windows.Forms.Label
    Friend WithEvents lblBrideGroom As System.Windows.Forms.Label
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents radSupNotes As System.Windows.Forms.RadioButton
    Friend WithEvents Label2 As System.Windows.Forms.Label

    ''' <summary>
    ''' Public, and no code here assigns it, so it stays Nothing until some caller sets it.
    ''' </summary>
    Public mMode As String

    ''' <summary>
    ''' The debugger steps over this constructor, and no control may be touched before
    ''' InitializeComponent has run.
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
            ' A false disposing means finalizer cleanup, where managed objects must not be
            ' touched; components may also be Nothing.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
