Imports System.IO
Imports CrystalDecisions.Windows.Forms
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared

Public Class frmPreview

    Private Sub frmPreview_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Any failing step, such as a missing report file, stops loading and is shown to the user.
        On Error GoTo LoadError

        Dim rpt As New ReportDocument
        ' The path is joined without a separator, so gsReportPath must end with one.
        rpt.Load(gsReportPath & gsReportFile)


        Dim ci As ConnectionInfo = New ConnectionInfo
        Dim d As CrystalDecisions.CrystalReports.Engine.Database
        Dim t As CrystalDecisions.CrystalReports.Engine.Table
        Dim tables As CrystalDecisions.CrystalReports.Engine.Tables

        With ci
            .ServerName = gsDBFile  'initializes the connection info object with the name of the database (actually a file)
            .Password = "<database-password>"  'Initializes the connection info object with the password
        End With

        d = rpt.Database
        tables = d.Tables

        Dim li As CrystalDecisions.Shared.TableLogOnInfo = New TableLogOnInfo

        ' Each table keeps its own log-on info, so the database file and password are applied
        ' table by table.
        For Each t In rpt.Database.Tables
            li = t.LogOnInfo
            li.ConnectionInfo = ci
            t.ApplyLogOnInfo(li)
        Next

        Dim sTitle As String = ""
        If Not gsFormula = "" Then
            ReportViewer1.SelectionFormula = gsFormula
        End If

        If Not sTitle = "" Then
            rpt.SummaryInfo.ReportTitle = sTitle
        End If
        ' The source is assigned after the log-on info so the viewer opens the tables with it.
        ReportViewer1.ReportSource = rpt

        'set the background color of the form and visible buttons to match report background
        Me.BackColor = System.Drawing.Color.FromArgb(255, 240, 245)
        Dim ctrlThis As Control

        ' Only the form's direct child controls are visited, so controls nested inside a panel
        ' keep their colours.
        For Each ctrlThis In Me.Controls

            If TypeOf (ctrlThis) Is Label Then
                ctrlThis.BackColor = System.Drawing.Color.FromArgb(255, 240, 245)
            End If

            If TypeOf (ctrlThis) Is Panel Then
                ctrlThis.BackColor = System.Drawing.Color.FromArgb(255, 240, 245)
            End If
            If TypeOf (ctrlThis) Is Button Then
                ctrlThis.BackColor = System.Drawing.Color.FromArgb(194, 194, 194)
            End If

        Next ctrlThis

        Exit Sub
LoadError:
        MsgBox(Err.Description, MsgBoxStyle.Exclamation)
        If ReportViewer1.ReportSource Is Nothing AndAlso rpt IsNot Nothing Then rpt.Dispose()

    End Sub

    Private Sub frmPreview_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Dim rpt As ReportDocument = TryCast(ReportViewer1.ReportSource, ReportDocument)
        ReportViewer1.ReportSource = Nothing
        If rpt IsNot Nothing Then
            rpt.Close()
            rpt.Dispose()
        End If
    End Sub
End Class
