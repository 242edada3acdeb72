Imports System.Data.OleDb

''' <summary>
''' The wedding day's timetable, read only: the times and places stored on the to-do screens, in
''' time order.
''' </summary>
Public Class frmDayPlanner

    ''' <summary>
    ''' End stops the whole program, not just this form, so closing the timetable with the window's
    ''' close button quits the application.
    ''' </summary>
    Private Sub frmDayPlanner_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        End
    End Sub

    Private Sub frmDayPlanner_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        lblBrideGroom.Text = "Wedding of " & gsBride & " and " & gsGroom
        ' With no wedding date the label is left blank instead of showing a day count.
        If gsWeddingDate = "" Then
            lblWeddingDate.Text = ""
        Else
            lblWeddingDate.Text = "on " & gsWeddingDate & " (" & glDaysLeft & " days to go)"
        End If
        DisplayData()

        Me.BackColor = Color.FromArgb(255, 240, 245)
        Dim ctl As Control
        ' Only direct children of the form are recoloured; controls inside a panel keep their
        ' designer colours.
        For Each ctl In Me.Controls
            If TypeOf ctl Is Label Then ctl.BackColor = Color.FromArgb(255, 240, 245)
            If TypeOf ctl Is Panel Then ctl.BackColor = Color.FromArgb(255, 240, 245)
            If TypeOf ctl Is Button Then ctl.BackColor = Color.FromArgb(194, 194, 194)
        Next
    End Sub

    ''' <summary>
    ''' Each to-do table holds one row. Times are typed as text (at most 5 characters, e.g. 14:30),
    ''' so a time that reads as one is sorted as a time and anything else as its text.
    ''' </summary>
    Private Sub DisplayData()
        Dim sConn As String
        ' Every query aliases its columns as Item, Tim and Loc, so all the results can be read the
        ' same way below; Photo and Video have no location and return an empty Loc.
        Dim sSQL() As String = {"SELECT 'Hair' AS Item, AppTime AS Tim, AppLoc AS Loc FROM Hair", _
            "SELECT 'Makeup' AS Item, AppTime AS Tim, AppLoc AS Loc FROM Makeup", _
            "SELECT 'Transport' AS Item, TransTime AS Tim, TransLoc AS Loc FROM Transport", _
            "SELECT 'Ceremony' AS Item, CerTim AS Tim, CerLoc AS Loc FROM Ceremony", _
            "SELECT 'Photographer' AS Item, PhotoTime AS Tim, '' AS Loc FROM Photo", _
            "SELECT 'Videographer' AS Item, PhotoTime AS Tim, '' AS Loc FROM Video", _
            "SELECT 'Wedding Breakfast' AS Item, BrekTime AS Tim, BrekLoc AS Loc FROM Breakfast", _
            "SELECT 'Reception' AS Item, RecTim AS Tim, RecLoc AS Loc FROM Reception"}
        sConn = "Provider=Microsoft.Jet.OLEDB.4.0;" _
            & "Data Source=" & gsDBFile & ";" _
            & "Jet OLEDB:Database Password=YOUR_DB_PASSWORD;"

        Dim dtPlan As New DataTable
        dtPlan.Columns.Add("Time")
        dtPlan.Columns.Add("Item")
        dtPlan.Columns.Add("Location")
        dtPlan.Columns.Add("SortKey")

        ' Each query gets its own adapter and DataTable, and all of their rows are merged into
        ' dtPlan.
        For Each sQuery As String In sSQL
            Dim da As New OleDbDataAdapter(sQuery, sConn)
            Dim dt As New DataTable
            da.Fill(dt)
            For Each dr As DataRow In dt.Rows
                ' A row with a blank time is left out of the timetable.
                If dr("Tim").ToString <> "" Then
                    ' A time that reads as a date is keyed as 24-hour "HH:mm", so sorting the text
                    ' gives time order; for example, "9:05 pm" becomes "21:05" and sorts after
                    ' "14:30".
                    If IsDate(dr("Tim")) Then
                        dtPlan.Rows.Add(dr("Tim"), dr("Item"), dr("Loc"), Format(CDate(dr("Tim")), "HH:mm"))
                    Else
                        ' Text that is not a time is keyed by itself, so it sorts among the times
                        ' by its characters.
                        dtPlan.Rows.Add(dr("Tim"), dr("Item"), dr("Loc"), dr("Tim"))
                    End If
                End If
            Next
        Next

        dtPlan.DefaultView.Sort = "SortKey"
        DataGridView1.DataSource = dtPlan.DefaultView
        ' Column 3 is SortKey; the indexes follow the order of the Columns.Add calls above, so
        ' reordering those calls changes which column is hidden and sized.
        DataGridView1.Columns(3).Visible = False
        DataGridView1.Columns(0).Width = 100
        DataGridView1.Columns(1).Width = 250
        DataGridView1.Columns(2).Width = 580
        DataGridView1.Font = New Font("Arial", 10)
    End Sub

    Private Sub btnMainMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMainMenu.Click
        frmMainMenu.Show()
        ' The menu takes this form's bounds so it appears exactly where this form was.
        frmMainMenu.Top = Me.Top
        frmMainMenu.Left = Me.Left
        frmMainMenu.Width = Me.Width
        frmMainMenu.Height = Me.Height
        ' Dispose rather than Close, as Close would raise FormClosing and its End.
        Me.Dispose()
    End Sub

End Class
