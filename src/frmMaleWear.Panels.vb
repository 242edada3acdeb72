Option Explicit On
Imports System.Data.OleDb

Partial Public Class frmMaleWear
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Opens the list form over this form's bounds, then disposes this form, so entries not yet
    ''' saved are lost. btnMainMenu_Click_1, btnMainMenu4_Click and btnMainMenu5_Click repeat these
    ''' steps exactly.
    ''' </summary>
    Private Sub btnMainMenu2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMainMenu2.Click
        frmToDoList.Show()
        frmToDoList.Top = Me.Top
        frmToDoList.Left = Me.Left
        frmToDoList.Width = Me.Width
        frmToDoList.Height = Me.Height
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' Leaving the reports panel hides only pnlReports; the notes and attachment panels keep
    ''' whatever visibility they had.
    ''' </summary>
    Private Sub btnBack_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBack.Click
        pnlToDoItem.Visible = True
        pnlToDoItem.BringToFront()
        pnlReports.Visible = False
    End Sub

    ''' <summary>
    ''' pnlReports stays visible behind the item panel. picBoxHELP tests pnlToDoItem first, so help
    ''' still opens the item topic.
    ''' </summary>
    Private Sub frmMaleWear_Shown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Shown
        pnlToDoItem.Visible = True
        pnlToDoItem.BringToFront()
        pnlReports.Visible = True
    End Sub

    Private Sub btnMainMenu_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMainMenu.Click
        frmToDoList.Show()
        frmToDoList.Top = Me.Top
        frmToDoList.Left = Me.Left
        frmToDoList.Width = Me.Width
        frmToDoList.Height = Me.Height
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' Hides the other three panels so that picBoxHELP, which picks the first visible panel,
    ''' reaches the reports topic.
    ''' </summary>
    Private Sub btnReports_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReports.Click
        pnlReports.Visible = True
        pnlReports.BringToFront()
        pnlToDoItem.Visible = False
        pnlAttach.Visible = False
        pnlNotes.Visible = False
    End Sub

    ''' <summary>
    ''' Resets mMode to an empty string, as btnSave does after saving. Leaves pnlAttach as it is.
    ''' </summary>
    Private Sub btnBack3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBack3.Click
        mMode = ""
        pnlToDoItem.Visible = True
        pnlToDoItem.BringToFront()
        pnlNotes.Visible = False
        pnlReports.Visible = False
    End Sub

    Private Sub btnMainMenu4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMainMenu4.Click
        frmToDoList.Show()
        frmToDoList.Top = Me.Top
        frmToDoList.Left = Me.Left
        frmToDoList.Width = Me.Width
        frmToDoList.Height = Me.Height
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' The notes go in as a parameter, so quotes or apostrophes in txtNotes need no escaping.
    ''' btnSave also writes txtNotes into the same column, so either button stores the current
    ''' notes.
    ''' </summary>
    Private Sub btnSaveNotes_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSaveNotes.Click
        Dim cmd As New OleDbCommand
        Dim sSQL As String
        Dim oOLEDBCon
        Dim sConStr As String
        sConStr = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & gsDBFile & ";Jet OLEDB:Database Password=YOUR_DB_PASSWORD;"
        oOLEDBCon = New OleDbConnection(sConStr)
        ' With no WHERE clause this updates every row in MaleWear, which btnSave keeps to one. If
        ' btnSave has never run, the notes go into a new row.
        sSQL = "UPDATE MaleWear SET MaleWearNotes = ?"
        oOLEDBCon.Open()
        cmd = New OleDbCommand(sSQL, oOLEDBCon)
        cmd.Parameters.AddWithValue("?", txtNotes.Text)
        ' ExecuteNonQuery returns the number of rows changed. A result of 0 means MaleWear is
        ' empty, and the same command, with its parameter still attached, is reused for the
        ' insert.
        If cmd.ExecuteNonQuery() = 0 Then
            cmd.CommandText = "INSERT INTO MaleWear (MaleWearNotes) VALUES (?)"
            cmd.ExecuteNonQuery()
        End If
        oOLEDBCon.Close()
        MessageBox.Show("Data saved successfully", "PrireVel Wedding Planner", MessageBoxButtons.OK, MessageBoxIcon.None)
    End Sub

    Private Sub btnNot_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNot.Click
        pnlNotes.Visible = True
        pnlNotes.BringToFront()
        pnlToDoItem.Visible = False
        pnlReports.Visible = False
        pnlAttach.Visible = False
    End Sub

    ''' <summary>
    ''' Saves first so the report reads the notes now on screen; that save shows its own success
    ''' message before the preview opens.
    ''' </summary>
    Private Sub btnPrintNotes_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrintNotes.Click
        btnSaveNotes.PerformClick()
        gsReportFile = "notmale.rpt"
        gsFormula = ""
        Dim obj As New frmPreview
        obj.Show()
    End Sub

    ''' <summary>
    ''' Lists this category's attachments. mlCatID is joined into the SQL text as a number. The
    ''' adapter opens and closes the connection itself during Fill.
    ''' </summary>
    Private Sub btnAttFil_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAttFil.Click
        Dim da As OleDbDataAdapter
        Dim sSQL As String
        Dim sCon As String

        sCon = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & gsDBFile & ";Jet OLEDB:Database Password=YOUR_DB_PASSWORD;"
        sSQL = "Select * from ToDoFiles WHERE CatID = " & mlCatID
        da = New OleDbDataAdapter(sSQL, sCon)

        Dim dt As New DataTable
        da.Fill(dt)

        If dt.Rows.Count <> 0 Then
            grdDocs.Visible = True
            grdDocs.DataSource = dt
            ' Columns are addressed by position from Select *. Columns 2 and 3 must be the path
            ' and description, because grdDocs_CellClick reads the same positions.
            grdDocs.Columns(0).Visible = False
            grdDocs.Columns(1).Visible = False
            grdDocs.Columns(2).HeaderText = "File name"
            grdDocs.Columns(3).HeaderText = "Description"
            grdDocs.Font = New Font("Arial", 10)
        Else
            ' When there are no attachments the grid is hidden rather than shown empty.
            grdDocs.Visible = False
        End If
        pnlAttach.Visible = True
        pnlAttach.BringToFront()
        pnlToDoItem.Visible = False
        pnlNotes.Visible = False
        pnlReports.Visible = False
        ' Clears the selection boxes so that a file picked earlier is not saved or deleted again
        ' by mistake.
        txtFilePath.Text = ""
        txtDocDes.Text = ""
    End Sub

    Private Sub btnMainMenu5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMainMenu5.Click
        frmToDoList.Show()
        frmToDoList.Top = Me.Top
        frmToDoList.Left = Me.Left
        frmToDoList.Width = Me.Width
        frmToDoList.Height = Me.Height
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' Also hides pnlAttach, which btnBack3 leaves untouched, and resets mMode.
    ''' </summary>
    Private Sub btnBack4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBack4.Click
        mMode = ""
        pnlToDoItem.Visible = True
        pnlToDoItem.BringToFront()
        pnlNotes.Visible = False
        pnlReports.Visible = False
        pnlAttach.Visible = False
    End Sub

    Private Sub btnSelectFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSelectFile.Click
        ' The text box takes whatever FileName holds when the dialog closes, including after
        ' Cancel.
        OpenFileDialog1.ShowDialog()
        txtFilePath.Text = OpenFileDialog1.FileName
    End Sub

    ''' <summary>
    ''' Checks run in order (path given, file exists, description given), and the first failure
    ''' stops the save. Then any existing row for the same category and path is deleted before the
    ''' insert. For example, attaching the same file again with a new description leaves one row
    ''' that holds the new description.
    ''' </summary>
    Private Sub btnSaveDoc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSaveDoc.Click
        Dim cmd As New OleDbCommand
        Dim sSQL As String
        Dim oOLEDBCon
        Dim sConStr As String

        If txtFilePath.Text = "" Then
            MessageBox.Show("Please select a file to attach.", "PrireVel Wedding Planner", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        If Not System.IO.File.Exists(txtFilePath.Text) Then
            MessageBox.Show("The selected file to attach does not exist." & vbCrLf & "Please select a valid file", "PrireVel Wedding Planner", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        If txtDocDes.Text = "" Then
            MessageBox.Show("Please enter a description of the file you are attaching.", "PrireVel Wedding Planner", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        sConStr = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & gsDBFile & ";Jet OLEDB:Database Password=YOUR_DB_PASSWORD;"
        oOLEDBCon = New OleDbConnection(sConStr)

        ' From here on, a failing database step jumps to the message at the end of this routine.
        On Error GoTo SaveDocFailed
        ' The path is matched as a parameter, while mlCatID is concatenated, so both commands use
        ' just the positional ? values for the path and description.
        sSQL = "DELETE * FROM ToDoFiles WHERE CatID = " & mlCatID & " AND FilePath = ?"
        oOLEDBCon.Open()
        cmd = New OleDbCommand(sSQL, oOLEDBCon)
        cmd.Parameters.AddWithValue("?", txtFilePath.Text)
        cmd.ExecuteNonQuery()
        oOLEDBCon.Close()

        sSQL = "INSERT INTO ToDoFiles (CatID, FilePath, DocDes) VALUES (" & mlCatID & ",?,?)"
        oOLEDBCon.Open()
        cmd = New OleDbCommand(sSQL, oOLEDBCon)
        cmd.Parameters.AddWithValue("?", txtFilePath.Text)
        cmd.Parameters.AddWithValue("?", txtDocDes.Text)
        cmd.ExecuteNonQuery()
        oOLEDBCon.Close()
        ' Once both commands succeed, later errors, including those in the grid refresh, are
        ' ignored rather than sent to SaveDocFailed.
        On Error Resume Next

        MessageBox.Show("Data saved successfully", "PrireVel Wedding Planner", MessageBoxButtons.OK, MessageBoxIcon.None)

        '*************************************
        'SHOW LOADED LIST OF DOCS
        Dim da As OleDbDataAdapter
        Dim sSQL2 As String
        Dim sCon As String

        ' Drops the old columns so that rebinding builds them again from dt before they are hidden
        ' and given headers. The same refresh appears in btnDeleteDoc_Click.
        grdDocs.Columns.Clear()
        sCon = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & gsDBFile & ";Jet OLEDB:Database Password=YOUR_DB_PASSWORD;"
        sSQL2 = "Select * from ToDoFiles WHERE CatID = " & mlCatID
        da = New OleDbDataAdapter(sSQL2, sCon)

        Dim dt As New DataTable
        da.Fill(dt)

        If dt.Rows.Count <> 0 Then
            grdDocs.Visible = True
            grdDocs.DataSource = dt
            grdDocs.Columns(0).Visible = False
            grdDocs.Columns(1).Visible = False
            grdDocs.Columns(2).HeaderText = "File name"
            grdDocs.Columns(3).HeaderText = "Description"
            grdDocs.Font = New Font("Arial", 10)
        Else
            grdDocs.Visible = False
        End If
        ' Stops the normal path before the error label, so the failure message appears only after
        ' a jump.
        Exit Sub
SaveDocFailed:
        ' Err.Description holds the provider's error text from whichever of the two commands
        ' failed.
        oOLEDBCon.Close()
        MessageBox.Show("The file could not be attached." & vbNewLine & Err.Description, "PrireVel Wedding Planner", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
    End Sub

    ''' <summary>
    ''' Removes only the database row for this category and path. The file on disk is not touched.
    ''' Answering No cancels the delete. A path with no matching row deletes nothing and shows no
    ''' message.
    ''' </summary>
    Private Sub btnDeleteDoc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDeleteDoc.Click
        If txtFilePath.Text = "" Then
            MessageBox.Show("Please select a file to delete.", "PrireVel Wedding Planner", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        If MessageBox.Show("Are you sure you wish to delete the selected file?", "PrireVel Wedding Planner", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If
        Dim cmd As New OleDbCommand
        Dim sSQL As String
        Dim oOLEDBCon
        Dim sConStr As String
        sConStr = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & gsDBFile & ";Jet OLEDB:Database Password=YOUR_DB_PASSWORD;"
        oOLEDBCon = New OleDbConnection(sConStr)
        sSQL = "DELETE * FROM ToDoFiles WHERE CatID = " & mlCatID & " AND FilePath = ?"
        oOLEDBCon.Open()
        cmd = New OleDbCommand(sSQL, oOLEDBCon)
        cmd.Parameters.AddWithValue("?", txtFilePath.Text)
        cmd.ExecuteNonQuery()
        oOLEDBCon.Close()

        '*************************************
        'SHOW LOADED LIST OF DOCS
        Dim da As OleDbDataAdapter
        Dim sSQL2 As String
        Dim sCon As String

        grdDocs.Columns.Clear()
        sCon = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & gsDBFile & ";Jet OLEDB:Database Password=YOUR_DB_PASSWORD;"
        sSQL2 = "Select * from ToDoFiles WHERE CatID = " & mlCatID
        da = New OleDbDataAdapter(sSQL2, sCon)

        Dim dt As New DataTable
        da.Fill(dt)

        If dt.Rows.Count <> 0 Then
            grdDocs.Visible = True
            grdDocs.DataSource = dt
            grdDocs.Columns(0).Visible = False
            grdDocs.Columns(1).Visible = False
            grdDocs.Columns(2).HeaderText = "File name"
            grdDocs.Columns(3).HeaderText = "Description"
            grdDocs.Font = New Font("Arial", 10)
        Else
            grdDocs.Visible = False
        End If

        ' Clears the boxes so the deleted entry cannot be acted on again.
        txtFilePath.Text = ""
        txtDocDes.Text = ""
    End Sub

    'Select a document row
    Private Sub grdDocs_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grdDocs.CellClick
        ' Fills the boxes from the current row's path and description columns, which btnDeleteDoc
        ' and btnViewDoc then act on.
        txtFilePath.Text = grdDocs.CurrentRow.Cells(2).Value
        txtDocDes.Text = grdDocs.CurrentRow.Cells(3).Value
    End Sub

    ''' <summary>
    ''' Checks that the file still exists before handing the path to the shell, which opens it with
    ''' the program the system links to that file type.
    ''' </summary>
    Private Sub btnViewDoc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnViewDoc.Click
        If txtFilePath.Text = "" Then
            MessageBox.Show("Please select a file to view.", "PrireVel Wedding Planner", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        If Not System.IO.File.Exists(txtFilePath.Text) Then
            MessageBox.Show("The selected file to view does not exist." & vbCrLf & "Please select a valid file", "PrireVel Wedding Planner", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        'Launch file with Operating System's application assigned to view particular file type
        System.Diagnostics.Process.Start(txtFilePath.Text)
    End Sub

    Private Sub picBoxHELP_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picBoxHELP.Click
        ' The topic depends on the first visible panel, tested in the order item, attachments,
        ' notes, reports. If none is visible, no help opens.
        HelpProvider1.HelpNamespace = gsHelpFile
        If pnlToDoItem.Visible = True Then
            Help.ShowHelp(Me, HelpProvider1.HelpNamespace, HelpNavigator.Topic, "topic files\listinfo.htm")
        ElseIf pnlAttach.Visible = True Then
            Help.ShowHelp(Me, HelpProvider1.HelpNamespace, HelpNavigator.Topic, "topic files\listfiles.htm")
        ElseIf pnlNotes.Visible = True Then
            Help.ShowHelp(Me, HelpProvider1.HelpNamespace, HelpNavigator.Topic, "topic files\listnotes.htm")
        ElseIf pnlReports.Visible = True Then
            Help.ShowHelp(Me, HelpProvider1.HelpNamespace, HelpNavigator.Topic, "topic files\listreps.htm")
        End If
    End Sub
    ''' <summary>
    ''' Each radio button is tested on its own. Every checked option sets gsReportFile, clears
    ''' gsFormula, and then opens its own preview.
    ''' </summary>
    Private Sub btnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrint.Click
        If rad1.Checked = True Then
            gsReportFile = "male.rpt"
            gsFormula = ""
            Dim obj As New frmPreview
            obj.Show()
        End If
        If rad2.Checked = True Then
            gsReportFile = "supmale.rpt"
            gsFormula = ""
            Dim obj2 As New frmPreview
            obj2.Show()
        End If
        If rad3.Checked = True Then
            gsReportFile = "cosmale.rpt"
            gsFormula = ""
            Dim obj3 As New frmPreview
            obj3.Show()
        End If
    End Sub
    ''' <summary>
    ''' The handler name does not match its control: it is wired to chkDelDat. Only the picker's
    ''' visibility changes here. btnSave reads the checkbox, not the visibility.
    ''' </summary>
    Private Sub chkProv_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkDelDat.CheckedChanged
        If chkDelDat.Checked = True Then
            datDelDat.Visible = True
        Else : datDelDat.Visible = False
        End If

    End Sub
    ''' <summary>
    ''' Wired to chkRetDat, despite its name, and shows or hides datRetDat to match.
    ''' </summary>
    Private Sub chkConf_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkRetDat.CheckedChanged
        If chkRetDat.Checked = True Then
            datRetDat.Visible = True
        Else : datRetDat.Visible = False
        End If


    End Sub
    ''' <summary>
    ''' Needs a supplier; a SelectedValue of 0 means none is chosen. Each date is stored as a
    ''' short-date string only when its checkbox is ticked. MaleWear is then emptied and refilled
    ''' with a single row inside one transaction. If the insert fails, Finally closes the connection
    ''' without a Commit, so the delete is rolled back. The exception then propagates, which skips
    ''' the message, the calendar updates and the mode reset.
    ''' </summary>
    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        If cboSupplier.SelectedValue = 0 Then
            MessageBox.Show("A supplier must be specified.", "PrireVel Wedding Planner", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            cboSupplier.Focus()
            Exit Sub
        End If
        Dim cmd As New OleDbCommand
        Dim sSQL As String
        Dim oOLEDBCon
        Dim sConStr As String

        Dim sPurDat As String
        Dim sHireBkCon As String
        Dim sDelDat As String
        Dim sRetDat As String
        Dim sFitDat As String

        sConStr = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & gsDBFile & ";Jet OLEDB:Database Password=YOUR_DB_PASSWORD;"
        oOLEDBCon = New OleDbConnection(sConStr)

        If chkPurDat.Checked Then
            ' Keeps the date's short form, which drops the time part. An unchecked date is stored as
            ' an empty string.
            sPurDat = datPurDat.Value.ToShortDateString()
        Else : sPurDat = ""
        End If

        If chkFitDat.Checked Then
            sFitDat = datFitDat.Value.ToShortDateString()
        Else : sFitDat = ""
        End If

        If chkHireBkCon.Checked Then
            sHireBkCon = datHireBkCon.Value.ToShortDateString()
        Else : sHireBkCon = ""
        End If


        If chkDelDat.Checked Then
            sDelDat = datDelDat.Value.ToShortDateString()
        Else : sDelDat = ""
        End If

        If chkRetDat.Checked Then
            sRetDat = datRetDat.Value.ToShortDateString()
        Else : sRetDat = ""
        End If
        ' Empty count boxes are set to "0" in the text boxes themselves, so the form shows 0
        ' afterwards and each count column gets a value.
        If txtBMNum.Text = "" Then
            txtBMNum.Text = "0"
        End If
        If txtFotBNum.Text = "" Then
            txtFotBNum.Text = "0"
        End If
        If txtFotGNum.Text = "" Then
            txtFotGNum.Text = "0"
        End If
        If txtUsherNum.Text = "" Then
            txtUsherNum.Text = "0"
        End If
        If txtOtherNum.Text = "" Then
            txtOtherNum.Text = "0"
        End If

        'First delete everything from table
        sSQL = "DELETE * FROM MaleWear"
        oOLEDBCon.Open()
        ' The delete and insert share this transaction so the table is never left empty after a
        ' failed insert.
        Dim oOLEDBTrans As OleDbTransaction = oOLEDBCon.BeginTransaction()
        Try
        cmd = New OleDbCommand(sSQL, oOLEDBCon, oOLEDBTrans)
        cmd.ExecuteNonQuery()

        'Then add data - reduces risk of having to add lines of SQL code for each new field added on here - just one line of code each
        sSQL = "INSERT INTO MaleWear (SupID,GroomHB, GroomDes, BMHB, BMNum, BMDes, FotBHB, FotBNum, FotBDes, FotGHB, FotGNum, FotGDes, UsherHB, UsherNum, UsherDes, OtherHB, OtherNum, OtherDes, PurDat, HireBkCon, DelDat, RetDat, DelCol, DelWho, RetWho, DelInfo, MaleWearNotes, FitDat) "
        sSQL = sSQL & "VALUES (?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?)"

        cmd = New OleDbCommand(sSQL, oOLEDBCon, oOLEDBTrans)
        ' OLE DB ? placeholders are positional, so the 28 values must follow the column list order
        ' exactly. To add a field, put its column name, one ?, and its value at the same position
        ' in each list.
        For Each oVal As Object In New Object() {cboSupplier.SelectedValue, cboGroomHB.Text, txtGroomDes.Text, cboBMHB.Text, txtBMNum.Text, txtBMDes.Text, cboFotBHB.Text, txtFotBNum.Text, txtFotBDes.Text, cboFotGHB.Text, txtFotGNum.Text, txtFotGDes.Text, cboUsherHB.Text, txtUsherNum.Text, txtUsherDes.Text, cboOtherHB.Text, txtOtherNum.Text, txtOtherDes.Text, sPurDat, sHireBkCon, sDelDat, sRetDat, cboDelCol.Text, txtDelWho.Text, txtRetWho.Text, txtDelInfo.Text, txtNotes.Text, sFitDat}
            cmd.Parameters.AddWithValue("?", oVal)
        Next
        cmd.ExecuteNonQuery()
        ' Commits only after the insert succeeds; the delete alone is never kept.
        oOLEDBTrans.Commit()
        Finally
        oOLEDBCon.Close()
        End Try

        ' Reached only after the commit, because any exception in the Try skips the rest of this
        ' routine. Unticked dates are passed to UpdateCountDownCalendar as empty strings.
        MessageBox.Show("Data saved successfully", "PrireVel Wedding Planner", MessageBoxButtons.OK, MessageBoxIcon.None)

        'Do countdown calendar updates
        UpdateCountDownCalendar(sPurDat, "AUTO", "MaleWear.PurDat", "", 0)
        UpdateCountDownCalendar(sFitDat, "AUTO", "MaleWear.FitDat", "", 0)
        UpdateCountDownCalendar(sHireBkCon, "AUTO", "MaleWear.HireBkCon", "", 0)
        UpdateCountDownCalendar(sDelDat, "AUTO", "MaleWear.DelDat", "", 0)
        UpdateCountDownCalendar(sRetDat, "AUTO", "MaleWear.RetDat", "", 0)

        'Return to show mode again
        mMode = ""
        pnlToDoItem.Visible = True
        pnlToDoItem.BringToFront()
        pnlReports.Visible = False
        ' Runs after mMode is reset and the item panel is in front.
        DisplayData()
    End Sub

    ''' <summary>
    ''' Wired to chkHireBkCon and shows or hides datHireBkCon to match.
    ''' </summary>
    Private Sub chkConDat_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkHireBkCon.CheckedChanged
        If chkHireBkCon.Checked = True Then
            datHireBkCon.Visible = True
        Else : datHireBkCon.Visible = False
        End If

    End Sub
    ''' <summary>
    ''' Shows the purchase date picker only while chkPurDat is ticked.
    ''' </summary>
    Private Sub chkPurDat_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkPurDat.CheckedChanged
        If chkPurDat.Checked = True Then
            datPurDat.Visible = True
        Else : datPurDat.Visible = False
        End If

    End Sub
    ''' <summary>
    ''' Shows the fitting date picker only while chkFitDat is ticked.
    ''' </summary>
    Private Sub chkFitDat_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkFitDat.CheckedChanged
        If chkFitDat.Checked = True Then
            datFitDat.Visible = True
        Else : datFitDat.Visible = False
        End If

    End Sub
    ''' <summary>
    ''' Sets glSupID, gbReturnToMenu and gFrmReturnTo before showing frmSuppliers. This form is
    ''' hidden, not disposed, so its unsaved entries are still there when it is shown again.
    ''' </summary>
    Private Sub btnSuppliers_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSuppliers.Click
        glSupID = cboSupplier.SelectedValue
        gbReturnToMenu = False
        gFrmReturnTo = Me
        frmSuppliers.Show()
        frmSuppliers.Top = Me.Top
        frmSuppliers.Left = Me.Left
        frmSuppliers.Width = Me.Width
        frmSuppliers.Height = Me.Height
        Me.Visible = False
    End Sub
End Class
