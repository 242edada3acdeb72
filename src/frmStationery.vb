' Designer-generated partial form class that declares its controls as WithEvents fields. The
' controls are text boxes, labels, a date picker with a check box, three radio buttons, and
' Delete, Cancel and Update buttons. It also holds two public fields, mMode and mlCatID. The
' constructor calls InitializeComponent, which must run before any control field is used. Dispose
' releases the designer's component container and then the base form.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmStationery
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets methods attach to these controls' events with Handles clauses, and assigning
    ''' a different control to a field moves those handlers onto it.
    ''' </summary>
    Friend WithEvents txtDelWho As System.Windows.Forms.TextBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents datDelDat As System.Windows.Forms.DateTimePicker
    Friend WithEvents chkDelDat As System.Windows.Forms.CheckBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents txtPlaceDes As System.Windows.Forms.TextBox
    Friend WithEvents txtPlaceNum As System.Windows.Forms.TextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents txtOtherDes As System.Windows.Forms.TextBox
    Friend WithEvents txtOtherNum As System.Windows.Forms.TextBox
    Friend WithEvents Label40 As System.Windows.Forms.Label
    Friend WithEvents txtThankDes As System.Windows.Forms.TextBox
    Friend WithEvents txtThankNum As System.Windows.Forms.TextBox
    Friend WithEvents Label41 As System.Windows.Forms.Label
    Friend WithEvents txtOOSDes As System.Windows.Forms.TextBox
    Friend WithEvents txtOOSNum As System.Windows.Forms.TextBox
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents txtEInvDes As System.Windows.Forms.TextBox
    Friend WithEvents txtEInvNum As System.Windows.Forms.TextBox
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents txtMenuDes As System.Windows.Forms.TextBox
    Friend WithEvents txtMenuNum As System.Windows.Forms.TextBox
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents txtInvDes As System.Windows.Forms.TextBox
    Friend WithEvents txtInvNum As System.Windows.Forms.TextBox
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txtTableDes As System.Windows.Forms.TextBox
    Friend WithEvents txtTableNum As System.Windows.Forms.TextBox
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents txtKeepDatDes As System.Windows.Forms.TextBox
    Friend WithEvents txtKeepDatNum As System.Windows.Forms.TextBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    ''' <summary>
    ''' Radio buttons placed in the same parent container are mutually exclusive, so checking one
    ''' clears the others there.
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
    ''' Public fields, so any code holding a reference to the form can read or set them. Long is
    ''' 64-bit in Visual Basic .NET.
    ''' </summary>
    Public mMode As String
    Public mlCatID As Long

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally makes sure the base form still disposes its own resources even if disposing
        ' the container throws.
        Try
            ' When disposing is False the call comes from finalization, so managed objects are
            ' left alone. The container can also be Nothing if no component needed one.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
