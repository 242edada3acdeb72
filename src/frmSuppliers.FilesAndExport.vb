' Handles the supplier form's buttons for attached documents, CSV export, help, reports and
' navigation. Attachments live in the SupFiles table, keyed by the supplier id in cell 11 of
' DataGridView1's current row. Saving and deleting each open a Jet connection, run their commands
' and then rebuild grdDocs from a fresh query, so the grid follows the table. Clicking a grdDocs
' row fills txtFilePath and txtDocDes, which the delete and view buttons read. Export reads the
' whole Suppliers table, deletes any existing target file and appends one line per supplier.
Imports System.Data.OleDb

Partial Public Class frmSuppliers
    Inherits System.Windows.Forms.Form

#Region "Suppliers"

    Private Sub btnSaveDoc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSaveDoc.Click
        Dim strSQL As String
        Dim cmdMyCommand As New OleDbCommand
        Dim conAccessConnection As Object

        ' The three checks run in order and stop at the first failure, so the database is touched
        ' only when there is a path, the file exists and a description is given.
        If txtFilePath.Text = "" Then
            MessageBox.Show("Please select a file to attach.", "PrireVel Wedding Planner", Windows.Forms.MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        If Not System.IO.File.Exists(txtFilePath.Text) Then
            MessageBox.Show("The selected file to attach does not exist." & vbNewLine & _
                            "Please select a valid file", "PrireVel Wedding Planner", Windows.Forms.MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        If txtDocDes.Text = "" Then
            MessageBox.Show("Please enter a description of the file you are attaching.", "PrireVel Wedding Planner", Windows.Forms.MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        conAccessConnection = New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & gsDBFile & ";Jet OLEDB:Database Password=YOUR_DB_PASSWORD;")

        'firstly delete any existing record with the same file path
        strSQL = "DELETE * FROM SupFiles WHERE SupID = " & Convert.ToInt64(DataGridView1.CurrentRow.Cells(11).Value) & " AND FilePath = ?"
        ' Deleting before inserting means that saving the same path again for this supplier, for
        ' example with a new description, replaces its row instead of adding a second one.
        conAccessConnection.Open()
        Try
            cmdMyCommand = New OleDbCommand(strSQL, conAccessConnection)
            ' OleDb fills ? placeholders by position, not by parameter name, so the order of
            ' AddWithValue calls must match the order of the ? marks.
            cmdMyCommand.Parameters.AddWithValue("@FilePath", txtFilePath.Text)
            cmdMyCommand.ExecuteNonQuery()
        Finally
            conAccessConnection.Close()
        End Try

        ' The supplier id is joined into the SQL text from the grid's current row, and the path
        ' and description go in as positional parameters.
        strSQL = "INSERT INTO SupFiles (SupID, FilePath, DocDes) VALUES (" & Convert.ToInt64(DataGridView1.CurrentRow.Cells(11).Value) & ",?,?)"
        ' The same connection object is reopened for the insert; each statement has its own Open
        ' and Close inside Try/Finally, so the connection closes even if a command throws.
        conAccessConnection.Open()
        Try
            cmdMyCommand = New OleDbCommand(strSQL, conAccessConnection)
            cmdMyCommand.Parameters.AddWithValue("@FilePath", txtFilePath.Text)
            cmdMyCommand.Parameters.AddWithValue("@DocDes", txtDocDes.Text)
            cmdMyCommand.ExecuteNonQuery()
        Finally
            conAccessConnection.Close()
        End Try

        MessageBox.Show("Data saved successfully", "PrireVel Wedding Planner", MessageBoxButtons.OK, MessageBoxIcon.None)

        'now display the new grid
        grdDocs.Columns.Clear()

        ' Columns are cleared and the grid is rebound to a new query, so it shows the rows as they
        ' now stand in SupFiles.
        Dim strConnection As String
        Dim strSQL2 As String
        Dim da As OleDbDataAdapter

        strConnection = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & gsDBFile & ";Jet OLEDB:Database Password=YOUR_DB_PASSWORD;"

        strSQL2 = "Select * from SupFiles WHERE SupID = " & Convert.ToInt64(DataGridView1.CurrentRow.Cells(11).Value)
        da = New OleDbDataAdapter(strSQL2, strConnection)

        Dim dt As New DataTable
        da.Fill(dt)

        ' With no rows left the grid is hidden rather than showing bare headers; column 0 is
        ' hidden as the id, and columns 1 and 2 are labelled as the path and description that
        ' grdDocs_CellClick copies back.
        If dt.Rows.Count <> 0 Then
            grdDocs.Visible = True
            grdDocs.DataSource = dt
            grdDocs.Columns(0).Visible = False 'hide file id
            grdDocs.Columns(1).HeaderText = "File name"
            grdDocs.Columns(2).HeaderText = "Description"
            grdDocs.Font = New System.Drawing.Font("Arial", 10)
        Else
            grdDocs.Visible = False
        End If

    End Sub

    Private Sub btnDeleteDoc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDeleteDoc.Click
        Dim strSQL As String
        Dim cmdMyCommand As New OleDbCommand
        Dim conAccessConnection As Object

        ' Only an empty path is rejected here, and the file need not exist on disk, so a record
        ' whose file has since gone can still be removed.
        If txtFilePath.Text = "" Then
            MessageBox.Show("Please select a file to delete.", "PrireVel Wedding Planner", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        ' Answering No stops before any connection is opened.
        If MessageBox.Show("Are you sure you wish to delete the selected file?", "PrireVel Wedding Planner", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then
            Exit Sub
        End If

        conAccessConnection = New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & gsDBFile & ";Jet OLEDB:Database Password=YOUR_DB_PASSWORD;")

        'delete the record with the selected file path
        strSQL = "DELETE * FROM SupFiles WHERE SupID = " & Convert.ToInt64(DataGridView1.CurrentRow.Cells(11).Value) & " AND FilePath = ?"
        ' Matching on both supplier id and path removes only this supplier's record for that file;
        ' another supplier that attached the same path keeps theirs.
        conAccessConnection.Open()
        Try
            cmdMyCommand = New OleDbCommand(strSQL, conAccessConnection)
            cmdMyCommand.Parameters.AddWithValue("@FilePath", txtFilePath.Text)
            cmdMyCommand.ExecuteNonQuery()
        Finally
            conAccessConnection.Close()
        End Try

        'now display the new grid
        grdDocs.Columns.Clear()

        Dim strConnection As String
        Dim strSQL2 As String
        Dim da As OleDbDataAdapter

        strConnection = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & gsDBFile & ";Jet OLEDB:Database Password=YOUR_DB_PASSWORD;"

        strSQL2 = "Select * from SupFiles WHERE SupID = " & Convert.ToInt64(DataGridView1.CurrentRow.Cells(11).Value)
        da = New OleDbDataAdapter(strSQL2, strConnection)

        Dim dt As New DataTable
        da.Fill(dt)

        ' This is the same rebuild as after saving; if that was the supplier's last file, the grid
        ' is hidden.
        If dt.Rows.Count <> 0 Then
            grdDocs.Visible = True
            grdDocs.DataSource = dt
            grdDocs.Columns(0).Visible = False 'hide file id
            grdDocs.Columns(1).HeaderText = "File name"
            grdDocs.Columns(2).HeaderText = "Description"
            grdDocs.Font = New System.Drawing.Font("Arial", 10)
        Else
            grdDocs.Visible = False
        End If

        ' Clearing the boxes leaves no selection, so another grid click is needed before delete or
        ' view will act again.
        txtFilePath.Text = ""
        txtDocDes.Text = ""

    End Sub

    Private Sub grdDocs_CellClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grdDocs.CellClick
        ' Cells 1 and 2 hold the path and description, so this copies the clicked row into the
        ' boxes that save, delete and view read.
        txtFilePath.Text = grdDocs.CurrentRow.Cells(1).Value
        txtDocDes.Text = grdDocs.CurrentRow.Cells(2).Value
    End Sub

    Private Sub btnViewDoc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnViewDoc.Click

        If txtFilePath.Text = "" Then
            MessageBox.Show("Please select a file to view.", "PrireVel Wedding Planner", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        If Not System.IO.File.Exists(txtFilePath.Text) Then
            MessageBox.Show("The selected file to view does not exist." & vbNewLine & _
                            "Please select a valid file", "PrireVel Wedding Planner", Windows.Forms.MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        ' Process.Start on a document path opens it with the program the shell links to its
        ' extension; the exists check above keeps a missing path from reaching this call.
        System.Diagnostics.Process.Start(txtFilePath.Text)

    End Sub

    Private Sub btnBack5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBack5.Click
        ' Clears mMode, shows only the supplier list panel, and reloads it through DisplayData so
        ' changes made on other panels appear.
        mMode = ""
        pnlSuppliers.Visible = True
        pnlSuppliers.BringToFront()
        pnlSupMnt.Visible = False
        pnlSupplierNotes.Visible = False
        pnlSupplierReports.Visible = False
        pnlAttach.Visible = False
        pnlExport.Visible = False
        DisplayData() 'refresh the display data
    End Sub

    Private Sub btnMainMenu6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMainMenu6.Click
        'send to the main menu
        frmMainMenu.Show()
        ' The menu takes this form's position and size so the switch looks like one window in
        ' place, and Dispose then closes this form.
        frmMainMenu.Top = Me.Top
        frmMainMenu.Left = Me.Left
        frmMainMenu.Width = Me.Width
        frmMainMenu.Height = Me.Height
        Me.Dispose()
    End Sub

    Private Sub btnExport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExport.Click
        Dim strConnection As String
        Dim strSQL As String
        Dim da As OleDbDataAdapter
        strConnection = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & gsDBFile & ";Jet OLEDB:Database Password=YOUR_DB_PASSWORD;"

        strSQL = "Select * from Suppliers"
        da = New OleDbDataAdapter(strSQL, strConnection)

        Dim dt As New DataTable
        da.Fill(dt)

        ' An empty Suppliers table ends the export before the save dialog, so no file is created.
        If dt.Rows.Count = 0 Then
            MessageBox.Show("There are no Suppliers.  Please add a Supplier first.", "PrireVel Wedding Planner", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        SaveFileDialog1.Filter = "CSV Files|*.csv|Text Files|*.txt"
        If SaveFileDialog1.ShowDialog() <> Windows.Forms.DialogResult.OK Then
            Exit Sub
        End If

        If SaveFileDialog1.FileName = "" Then
            MessageBox.Show("Please select a file.", "PrireVel Wedding Planner", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        ' The file is deleted first because every write below appends (WriteAllText with append
        ' True); otherwise new lines would follow the old contents.
        If System.IO.File.Exists(SaveFileDialog1.FileName) Then
            Kill(SaveFileDialog1.FileName)
        End If

        Dim strFile As String

        If radExpAll.Checked Then
            strFile = "Name, Address, Postcode, Telephone, Fax, Email, Website, MainContact, AdditionalContact" & vbNewLine
            ' The header and each row are written by separate append calls, so the file is opened
            ' and closed once per line.
            My.Computer.FileSystem.WriteAllText(SaveFileDialog1.FileName, strFile, True)
            ' The address is quoted unconditionally with its quotes doubled, so Flat 2, "Rose"
            ' House becomes "Flat 2, ""Rose"" House" and stays one field.
            For Each dr As DataRow In dt.Rows
                ' The address is always wrapped in quotes; any other field is quoted only when it
                ' holds a comma, quote or line break, so each value stays in one CSV field.
                strFile = CsvField(dr("SupNam").ToString) & ",""" & dr("SupAdd").ToString.Replace("""", """""") & """," & CsvField(dr("SupPcd").ToString) & "," & CsvField(dr("SupTel").ToString) & "," & CsvField(dr("SupFax").ToString) & "," & CsvField(dr("SupMail").ToString) & _
                    "," & CsvField(dr("SupWeb").ToString) & "," & CsvField(dr("SupCon").ToString) & "," & CsvField(dr("SupAddCon").ToString) & vbNewLine
                My.Computer.FileSystem.WriteAllText(SaveFileDialog1.FileName, strFile, True)
            Next
        ElseIf radExpNam.Checked Then
            ' The short layout keeps only the name, address and postcode, with the same quoting
            ' rules as the full export.
            strFile = "Name, Address, Postcode" & vbNewLine
            My.Computer.FileSystem.WriteAllText(SaveFileDialog1.FileName, strFile, True)
            For Each dr As DataRow In dt.Rows
                strFile = CsvField(dr("SupNam").ToString) & ",""" & dr("SupAdd").ToString.Replace("""", """""") & """," & CsvField(dr("SupPcd").ToString) & vbNewLine
                My.Computer.FileSystem.WriteAllText(SaveFileDialog1.FileName, strFile, True)
            Next
        End If

        MessageBox.Show(SaveFileDialog1.FileName & " created successfully.", "PrireVel Wedding Planner", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

    End Sub

    Private Sub picBoxHELP_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picBoxHELP.Click
        ' HelpNamespace is set from gsHelpFile on each click. The first visible panel in this
        ' order picks the topic, so an earlier test wins when several panels are visible, and no
        ' help opens when none is.
        HelpProvider1.HelpNamespace = gsHelpFile
        If pnlSuppliers.Visible Then
            Help.ShowHelp(Me, HelpProvider1.HelpNamespace, HelpNavigator.Topic, "topic files\suppliers.htm")
        ElseIf pnlAttach.Visible Then
            Help.ShowHelp(Me, HelpProvider1.HelpNamespace, HelpNavigator.Topic, "topic files\supfiles.htm")
        ElseIf pnlExport.Visible Then
            Help.ShowHelp(Me, HelpProvider1.HelpNamespace, HelpNavigator.Topic, "topic files\supexp.htm")
        ElseIf pnlSupMnt.Visible Then
            Help.ShowHelp(Me, HelpProvider1.HelpNamespace, HelpNavigator.Topic, "topic files\addsup.htm")
        ElseIf pnlSupplierNotes.Visible Then
            Help.ShowHelp(Me, HelpProvider1.HelpNamespace, HelpNavigator.Topic, "topic files\supnotes.htm")
        ElseIf pnlSupplierReports.Visible Then
            Help.ShowHelp(Me, HelpProvider1.HelpNamespace, HelpNavigator.Topic, "topic files\supreps.htm")
        End If
    End Sub

    Private Sub btnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrint.Click
        'supplier report
        If radSup.Checked Then
            ' Each checked option puts its report name in the shared gsReportFile and clears
            ' gsFormula before a new frmPreview opens; the If blocks are separate tests, so each
            ' checked option opens its own preview.
            gsReportFile = "sup.rpt"
            gsFormula = ""
            Dim frmPreview As New frmPreview
            frmPreview.Show()
        End If
        'supplier costs report
        If radSupCost.Checked Then
            gsReportFile = "supcost.rpt"
            gsFormula = ""
            Dim frmPreview As New frmPreview
            frmPreview.Show()
        End If
        'supplier notes report
        If radSupNotes.Checked Then
            gsReportFile = "selsup.rpt"
            gsFormula = ""
            Dim frmPreview As New frmPreview
            frmPreview.Show()
        End If
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click

        ' gbReturnToMenu picks the destination: False shows the form held in gFrmReturnTo, True
        ' shows the main menu. Either way the target takes this form's bounds before this form is
        ' disposed.
        If gbReturnToMenu = False Then
            gFrmReturnTo.Show()
            gFrmReturnTo.Top = Me.Top
            gFrmReturnTo.Left = Me.Left
            gFrmReturnTo.Width = Me.Width
            gFrmReturnTo.Height = Me.Height
            Me.Dispose()
        Else
            frmMainMenu.Show()
            frmMainMenu.Top = Me.Top
            frmMainMenu.Left = Me.Left
            frmMainMenu.Width = Me.Width
            frmMainMenu.Height = Me.Height
            Me.Dispose()
        End If
    End Sub

#End Region

End Class
