' Stand-in for the Crystal Reports runtime (a report renderer that can't be had here). It holds
' only the members frmPreview calls; the viewer shows, as plain text, which report file it was
' handed and the selection formula that limits its records.
Namespace Global.CrystalDecisions.Shared
    Public Class ConnectionInfo
        Public Property ServerName As String
        Public Property Password As String
    End Class

    Public Class TableLogOnInfo
        Public Property ConnectionInfo As New ConnectionInfo
    End Class
End Namespace

Namespace Global.CrystalDecisions.CrystalReports.Engine
    Public Class ReportDocument
        Public Property FileName As String = ""
        Public ReadOnly Property Database As New Database
        Public ReadOnly Property SummaryInfo As New SummaryInfo

        ''' <summary>
        ''' This stub only records the path, while the real Load opens the report file and throws if
        ''' it cannot load it.
        ''' </summary>
        Public Sub Load(ByVal filename As String)
            Me.FileName = filename
        End Sub

        Public Sub Close()
            FileName = ""
        End Sub

        Public Sub Dispose()
            Close()
        End Sub
    End Class

    Public Class Database
        Public ReadOnly Property Tables As New Tables
    End Class

    Public Class Tables
        Inherits List(Of Table)
    End Class

    Public Class Table
        Public Property LogOnInfo As New CrystalDecisions.Shared.TableLogOnInfo

        ''' <summary>
        ''' This stub only stores the log-on info, while the real call applies it to the table's
        ''' database connection.
        ''' </summary>
        Public Sub ApplyLogOnInfo(ByVal logOnInfo As CrystalDecisions.Shared.TableLogOnInfo)
            Me.LogOnInfo = logOnInfo
        End Sub
    End Class

    Public Class SummaryInfo
        Public Property ReportTitle As String = ""
    End Class
End Namespace

Namespace Global.CrystalDecisions.Windows.Forms
    Public Class CrystalReportViewer
        Inherits TextBox

        Public Property ActiveViewIndex As Integer
        Public Property DisplayGroupTree As Boolean
        Public Property ShowGroupTreeButton As Boolean
        Public Property ViewTimeSelectionFormula As String = ""
        Public Property SelectionFormula As String = ""

        Public Sub New()
            Multiline = True
            [ReadOnly] = True
        End Sub

        Public Property ReportSource As Object
            Get
                Return Tag
            End Get
            Set(ByVal value As Object)
                Tag = value
                Dim rpt As CrystalDecisions.CrystalReports.Engine.ReportDocument = value
                Text = "Report: " & rpt.FileName & vbCrLf & "Title: " & rpt.SummaryInfo.ReportTitle _
                    & vbCrLf & "Selection: " & SelectionFormula
            End Set
        End Property
    End Class
End Namespace
