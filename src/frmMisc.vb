' Shows and edits one block of free-text notes kept in the Misc table. On load, the form fills its
' header labels from shared wedding details, reads the notes in read-only mode and paints its
' controls. Update unlocks the notes box and swaps in Save. Save replaces the table's contents
' with the current text inside one transaction, then reloads the notes and returns to read-only
' mode. The main-menu button passes control to the to-do list form at the same size and position,
' then disposes this form.
Imports System.Data.OleDb
Public Class frmMisc
    Public mMode As String
    Public mlCatID As Long
    '
    Private Sub frmMisc_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim c As Control
        'get catid
        mlCatID = 27
        '
        lblBrideGroom.Text = "Wedding of " & gsBride & " and " & gsGroom
        ' An empty wedding date blanks the second label entirely, so no "days to go" count is
        ' shown without a date.
        If gsWeddingDate = "" Then
            lblWeddingDate.Text = ""
        Else
            lblWeddingDate.Text = "on " & gsWeddingDate & " (" & glDaysLeft & " days to go)"
        End If
        '
        Call DisplayData()
        '
        Me.BackColor = Color.FromArgb(255, 240, 245)
        '
        For Each c In Me.Controls
            If TypeOf (c) Is Label Then
                c.BackColor = Color.FromArgb(255, 240, 245)
            End If
            If TypeOf (c) Is Panel Then
                c.BackColor = Color.FromArgb(255, 240, 245)
            End If
            If TypeOf (c) Is Button Then
                c.BackColor = Color.FromArgb(194, 194, 194)
            End If
        Next
    End Sub
    ''' <summary>
    ''' Answering Yes reaches End, which stops the whole application rather than only this form, so
    ''' closing this window exits the program.
    ''' </summary>
    Private Sub frmMisc_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        '*****************************************************************************************
        '           Purpose: To ensure the application is closed if click Exit (X)
        '*****************************************************************************************
        Dim resp As Integer
        resp = MessageBox.Show("Are you sure you wish to exit " & "PrireVel Wedding Planner?" & vbNewLine & "Any unsaved work will be lost.", "PrireVel Wedding Planner", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
        '
        If resp = DialogResult.No Then
            ' Cancelling the close keeps the form open and skips the End statement below.
            e.Cancel = True
            Exit Sub
        End If
        '
        End
    End Sub
    ''' <summary>
    ''' Reads every row of Misc but uses only the first, and an empty table leaves the notes blank.
    ''' It always finishes in view mode, with the text read-only and the main menu enabled, which
    ''' btnUpdate_Click reverses.
    ''' </summary>
    Private Sub DisplayData()
        '****************************************************************************************
        '   Purpose: Fill form fields with information
        '****************************************************************************************
        Dim daList As OleDbDataAdapter = Nothing
        Dim sqlList As String
        Dim sConnection As String
        Dim dtList As DataTable
        Dim dr As DataRow
        ' Open connection
        sConnection = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & gsDBFile & ";Jet OLEDB:Database Password=<db-password>;"
        '
        'set select statements
        sqlList = "SELECT * FROM Misc;"
        '
        ' Initiate the Adapter, Fill and Display the Data Table
        daList = New OleDbDataAdapter(sqlList, sConnection)
        dtList = New DataTable
        '
        mMode = ""
        '
        daList.Fill(dtList)
        If dtList.Rows.Count = 0 Then
            txtNotes.Text = ""
        Else
            dr = dtList.Rows(0)
            txtNotes.Text = dr("MiscNotes")
        End If
        'update mode
        txtNotes.ReadOnly = True
        btnMainMenu4.Enabled = True
    End Sub

    Private Sub btnMainMenu4_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnMainMenu4.Click
        frmToDoList.Show()
        'size and position forms
        frmToDoList.Top = Me.Top
        frmToDoList.Left = Me.Left
        frmToDoList.Width = Me.Width
        frmToDoList.Height = Me.Height
        Me.Dispose()
    End Sub

    Private Sub btnSaveNotes_Click(ByVal sender As Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub picBoxHELP_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picBoxHELP.Click
        '************************************************************************************************
        'purpose: open unit in help file
        '
        HelpProvider1.HelpNamespace = gsHelpFile
        Call Help.ShowHelp(Me, HelpProvider1.HelpNamespace, HelpNavigator.Topic, "topic files\listinfo.htm")
        '*************************************************************************************************
    End Sub

    Private Sub btnPrint_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnPrint.Click
        'set file name
        gsReportFile = "misc.rpt"
        gsFormula = ""
        '
        'preview report
        Dim frmPrev As New frmPreview
        frmPrev.Show()
    End Sub

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        '*****************************************************************************************
        '   Purpose:    To save the notes
        '*****************************************************************************************
        'declare databbase objects
        Dim sql As String
        Dim cmd As OleDb.OleDbCommand
        Dim conn As OleDbConnection
        '**************************************ADD RECORD**************************************
        'if adding record
        cmd = New OleDb.OleDbCommand
        conn = New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;" & _
          "Data Source=" & gsDBFile & ";Jet OLEDB:Database Password=<db-password>;")

        'delete record
        sql = "DELETE * FROM Misc"

        'Open connection and add to table
        conn.Open()
        ' The delete and the insert share one transaction, so the table ends with a single row and
        ' the old notes are removed only if the new text is stored too. If either command throws,
        ' Commit is skipped and Finally closes the connection. The exception then propagates, so
        ' the success message is never shown.
        Dim trans As OleDbTransaction = conn.BeginTransaction()
        Try
        cmd = New OleDbCommand(sql, conn, trans)
        cmd.ExecuteNonQuery()
        '
        'add record
        sql = "INSERT INTO Misc(MiscNotes) "
        sql = sql & "VALUES (?)"
        '

        ' Add to table
        cmd = New OleDbCommand(sql, conn, trans)
        ' The text is bound to the positional ? as long Unicode text, so quotes in the notes need
        ' no escaping.
        cmd.Parameters.Add("@MiscNotes", OleDbType.LongVarWChar).Value = txtNotes.Text
        cmd.ExecuteNonQuery()
        trans.Commit()
        Finally
        conn.Close()
        End Try
        '
        MessageBox.Show("Data saved successfully", "PrireVel Wedding Planner", MessageBoxButtons.OK, MessageBoxIcon.None)
        mMode = ""
        ' Reloading shows what was actually stored and resets the box to read-only. Save is then
        ' hidden and Update shown again.
        Call DisplayData()
        btnUpdate.Visible = True
        btnUpdate.Enabled = True
        btnSave.Enabled = False
        btnSave.Visible = False
    End Sub

    Private Sub btnUpdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUpdate.Click
        'make editable
        txtNotes.ReadOnly = False
        btnUpdate.Visible = False
        btnUpdate.Enabled = False
        btnSave.Enabled = True
        btnSave.Visible = True
        ' The main menu stays disabled while editing, so the form can't be left through it until
        ' Save re-enables it via DisplayData.
        btnMainMenu4.Enabled = False
    End Sub
End Class
