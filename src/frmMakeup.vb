' Loads, shows, edits and saves the single makeup record of a wedding plan in a Jet OLE DB
' database, and handles notes, attached files and report printing for the same category. The form
' switches among four panels (details, reports, notes, attachments) by changing their visibility.
' The details panel stays read-only until Update is pressed, and Save or Cancel returns it to
' read-only through DisplayData. Saving replaces the whole Makeup table with one row inside a
' transaction, then passes each date to UpdateCountDownCalendar. Globals such as gsDBFile,
' gsReportFile, glSupID and gFrmReturnTo carry state to and from other forms.
Option Strict Off
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared

Imports System.Data.OleDb
Public Class frmMakeup
    ''' <summary>
    ''' Cleared to an empty string by DisplayData, by Save and by the Back buttons that return to
    ''' the details panel.
    ''' </summary>
    Public mMode As String
    Public mlCatID As Long

    ''' <summary>
    ''' Fills the headings, wedding banner and supplier list, shows the stored record, then colours
    ''' the form and locks the details inputs. The supplier list must be bound before DisplayData
    ''' runs, so that setting SelectedValue from the saved SupID can find a matching item.
    ''' </summary>
    Private Sub frmMakeup_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Dim strSQL As String
        Dim strCN As String
        Dim adpAdapter As OleDbDataAdapter
        Dim tblSup As DataTable
        Dim ctl As Control

        mlCatID = 19
        Label1.Text = "Makeup"
        lblSupNam.Text = "Makeup"
        lblSupNam2.Text = "Makeup"
        Label3.Text = "Makeup Reports"

        ' The date line is blank when no wedding date is set. Otherwise it joins gsWeddingDate
        ' with glDaysLeft, so a value of 40 gives "(40 days to go)".
        lblBrideGroom.Text = "Wedding of " & gsBride & " and " & gsGroom
        If gsWeddingDate = "" Then
            lblWeddingDate.Text = ""
        Else
            lblWeddingDate.Text = "on " & gsWeddingDate & " (" & glDaysLeft & " days to go)"
        End If

        ' Every database routine in this form builds this same Jet 4.0 connection string from
        ' gsDBFile. A change to the provider or the password must be repeated in each copy.
        strCN = "Provider=Microsoft.Jet.OLEDB.4.0;" & "Data Source=" & gsDBFile & ";" & "Jet OLEDB:Database Password=YOUR_DB_PASSWORD;"
        strSQL = "SELECT SupID, SupNam " & _
                 "FROM Suppliers " & _
                 "ORDER BY SupNam;"
        adpAdapter = New OleDbDataAdapter(strSQL, strCN)
        tblSup = New DataTable
        adpAdapter.Fill(tblSup)
        cboSupplier.DataSource = tblSup
        cboSupplier.DisplayMember = "SupNam"
        cboSupplier.ValueMember = "SupID"
        ' Assigning a value that no bound row carries leaves no item selected. DisplayData then
        ' selects the saved supplier if a record exists.
        cboSupplier.SelectedValue = -1

        DisplayData()

        ' The form gets a pale background, and so do its top-level labels and panels, while
        ' buttons get grey. Only direct children of the form are visited, so controls nested
        ' inside panels are not changed by this loop.
        Me.BackColor = System.Drawing.Color.FromArgb(255, 240, 245)
        For Each ctl In Me.Controls()
            If TypeOf ctl Is Label Then ctl.BackColor = System.Drawing.Color.FromArgb(255, 240, 245)
            If TypeOf ctl Is Panel Then ctl.BackColor = System.Drawing.Color.FromArgb(255, 240, 245)
            If TypeOf ctl Is Button Then ctl.BackColor = System.Drawing.Color.FromArgb(194, 194, 194)
        Next

        ' Starts the details panel read-only and leaves its buttons alone. DisplayData runs the
        ' same loop again and also enables the buttons.
        For Each ctl In Me.pnlToDoItem.Controls()
            If TypeOf ctl Is TextBox Then ctl.Enabled = False
            If TypeOf ctl Is ComboBox Then ctl.Enabled = False
            If TypeOf ctl Is CheckBox Then ctl.Enabled = False
            If TypeOf ctl Is DateTimePicker Then ctl.Enabled = False
        Next
    End Sub

    ''' <summary>
    ''' While the details panel is showing, the user must confirm before the window closes, and
    ''' answering No cancels the close. In every other case, and after Yes, the End statement stops
    ''' the whole application, not just this form.
    ''' </summary>
    Private Sub frmMakeup_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Dim response As Integer
        If pnlToDoItem.Visible = True Then
            response = MessageBox.Show("Are you sure you wish to exit PrireVel Wedding Planner?" & Chr(13) & Chr(10) & "Any unsaved work will be lost.", "PrireVel Wedding Planner", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
            If response = DialogResult.No Then
                e.Cancel = True
                Exit Sub
            End If
        End If
        End
    End Sub

    ''' <summary>
    ''' Reloads the record into the details panel and sets the panel to read-only, with Update and
    ''' Delete offered. The inner join returns nothing in two cases: when Makeup is empty, or when
    ''' its only row has no matching supplier, such as a notes-only row written by
    ''' btnSaveNotes_Click. Both cases take the Else branch. Called from Load, Save, Cancel and
    ''' Delete.
    ''' </summary>
    Private Sub DisplayData()
        Dim strSQL As String
        Dim strCN As String
        Dim adpData As OleDbDataAdapter
        Dim tblData As DataTable
        Dim rowOnly As DataRow
        Dim ctl As Control

        strCN = "Provider=Microsoft.Jet.OLEDB.4.0;" & "Data Source=" & gsDBFile & ";" & "Jet OLEDB:Database Password=YOUR_DB_PASSWORD;"
        strSQL = "SELECT Makeup.*, Suppliers.SupNam " & _
                 "FROM Makeup INNER JOIN Suppliers ON Makeup.SupID = Suppliers.SupID;"
        adpData = New OleDbDataAdapter(strSQL, strCN)
        tblData = New DataTable
        mMode = ""

        adpData.Fill(tblData)
        ' Save and the notes button each leave at most one Makeup row, so reading row 0 takes the
        ' whole record.
        If tblData.Rows.Count <> 0 Then
            rowOnly = tblData.Rows.Item(0)

            ' The saved SupID is matched against the supplier list bound in Load or in the
            ' DropDown handler. With Option Strict Off, these row values are assigned late-bound
            ' and converted to the control property types on assignment.
            cboSupplier.SelectedValue = rowOnly("SupID")
            txtPackage.Text = rowOnly("Package")
            txtStyle.Text = rowOnly("Style")
            txtBMHair.Text = rowOnly("BMMake")
            txtMotBHair.Text = rowOnly("MotBMake")
            txtMotGHair.Text = rowOnly("MotGMake")
            txtOtherHair.Text = rowOnly("OtherMake")
            ' Each date column holds either a short date string or an empty string. Empty means
            ' the date was not set, so the box is unchecked and its picker hidden. A non-empty
            ' value is converted back to a DateTime using the current culture, which is the
            ' culture btnSave_Click used to write it.
            If rowOnly("ConDat") = "" Then
                chkConDat.Checked = False
                datConDat.Visible = False
            Else
                chkConDat.Checked = True
                datConDat.Visible = True
                datConDat.Value = rowOnly("ConDat")
            End If
            If rowOnly("ProvBkDat") = "" Then
                chkProvBkDat.Checked = False
                datProvBkDat.Visible = False
            Else
                chkProvBkDat.Checked = True
                datProvBkDat.Visible = True
                datProvBkDat.Value = rowOnly("ProvBkDat")
            End If
            If rowOnly("BkCon") = "" Then
                chkBkCon.Checked = False
                datBkCon.Visible = False
            Else
                chkBkCon.Checked = True
                datBkCon.Visible = True
                datBkCon.Value = rowOnly("BkCon")
            End If
            If rowOnly("TrialDat") = "" Then
                chkTrialDat.Checked = False
                datTrialDat.Visible = False
            Else
                chkTrialDat.Checked = True
                datTrialDat.Visible = True
                datTrialDat.Value = rowOnly("TrialDat")
            End If
            If rowOnly("TrialDat2") = "" Then
                chkTrialDat2.Checked = False
                datTrialDat2.Visible = False
            Else
                chkTrialDat2.Checked = True
                datTrialDat2.Visible = True
                datTrialDat2.Value = rowOnly("TrialDat2")
            End If
            If rowOnly("TrialDat3") = "" Then
                chkTrialDat3.Checked = False
                datTrialDat3.Visible = False
            Else
                chkTrialDat3.Checked = True
                datTrialDat3.Visible = True
                datTrialDat3.Value = rowOnly("TrialDat3")
            End If
            If rowOnly("TrialDat4") = "" Then
                chkTrialDat4.Checked = False
                datTrialDat4.Visible = False
            Else
                chkTrialDat4.Checked = True
                datTrialDat4.Visible = True
                datTrialDat4.Value = rowOnly("TrialDat4")
            End If
            If rowOnly("TrialDat5") = "" Then
                chkTrialDat5.Checked = False
                datTrialDat5.Visible = False
            Else
                chkTrialDat5.Checked = True
                datTrialDat5.Visible = True
                datTrialDat5.Value = rowOnly("TrialDat5")
            End If
            txtAppTime.Text = rowOnly("AppTime")
            txtAppLoc.Text = rowOnly("AppLoc")
            txtNotes.Text = rowOnly("HairNotes")
        Else
            ' No joined record, so the inputs are reset and the date boxes unchecked. Unchecking a
            ' box also fires its CheckedChanged handler, which hides that box's picker.
            cboSupplier.Text = ""
            cboSupplier.SelectedIndex = -1
            txtPackage.Text = ""
            txtStyle.Text = ""
            txtBMHair.Text = ""
            txtMotBHair.Text = ""
            txtMotGHair.Text = ""
            txtOtherHair.Text = ""
            chkConDat.Checked = False
            datConDat.Visible = False
            chkProvBkDat.Checked = False
            datProvBkDat.Visible = False
            chkBkCon.Checked = False
            datBkCon.Visible = False
            chkTrialDat.Checked = False
            datTrialDat.Visible = False
            chkTrialDat2.Checked = False
            datTrialDat2.Visible = False
            chkTrialDat3.Checked = False
            datTrialDat3.Visible = False
            chkTrialDat4.Checked = False
            datTrialDat5.Visible = False
            chkTrialDat5.Checked = False
            datTrialDat5.Visible = False
            txtAppTime.Text = ""
            txtAppLoc.Text = ""
            ' Notes saved before a supplier was chosen are in a row with no supplier.
            tblData = New DataTable
            adpData = New OleDbDataAdapter("SELECT HairNotes FROM Makeup", strCN)
            adpData.Fill(tblData)
            ' The notes box is cleared only when not even a notes-only row exists.
            If tblData.Rows.Count <> 0 Then
                txtNotes.Text = tblData.Rows(0)("HairNotes")
            Else
                txtNotes.Text = ""
            End If
        End If

        ' Read-only state: inputs are locked and panel buttons enabled. btnUpdate_Click reverses
        ' both.
        For Each ctl In Me.pnlToDoItem.Controls()
            If TypeOf ctl Is TextBox Then ctl.Enabled = False
            If TypeOf ctl Is ComboBox Then ctl.Enabled = False
            If TypeOf ctl Is CheckBox Then ctl.Enabled = False
            If TypeOf ctl Is DateTimePicker Then ctl.Enabled = False
            If TypeOf ctl Is Button Then ctl.Enabled = True
        Next

        ' Update and Delete are offered, while Save and Cancel stay hidden until Update is
        ' pressed.
        btnUpdate.Visible = True
        btnUpdate.Enabled = True
        btnSave.Visible = False
        btnSave.Enabled = False
        btnCancel.Visible = False
        btnCancel.Enabled = False
        btnDelete.Visible = True
        btnDelete.Enabled = True

    End Sub

    ''' <summary>
    ''' Returns to the to-do list at this form's position and size, then disposes this form.
    ''' btnMainMenu, btnMainMenu4 and btnMainMenu5 do the same.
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
    ''' Goes back from the reports panel to the details panel.
    ''' </summary>
    Private Sub btnBack_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBack.Click
        pnlToDoItem.Visible = True
        pnlToDoItem.BringToFront()
        pnlReports.Visible = False
    End Sub

    ''' <summary>
    ''' After the form first appears, the details panel is brought to the front, while the reports
    ''' panel stays visible beneath it. The help button checks the details panel first, so it picks
    ''' the details topic in this state.
    ''' </summary>
    Private Sub frmMakeup_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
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
    ''' Shows the reports panel and hides the other three.
    ''' </summary>
    Private Sub btnReports_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReports.Click
        pnlReports.Visible = True
        pnlReports.BringToFront()
        pnlToDoItem.Visible = False
        pnlAttach.Visible = False
        pnlNotes.Visible = False
    End Sub

    ''' <summary>
    ''' Goes back from the notes panel to the details panel.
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
    ''' Saves only the notes text. The UPDATE has no WHERE clause, so it writes the notes into every
    ''' Makeup row. When it touches no row because the table is empty, a row holding only HairNotes
    ''' is inserted, and DisplayData later finds it through its fallback query.
    ''' </summary>
    Private Sub btnSaveNotes_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSaveNotes.Click
        Dim strSQL As String
        Dim cnnConnect As Object
        Dim cmdCommand2 As New OleDbCommand
        cnnConnect = New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;" & "Data Source=" & gsDBFile & ";" & "Jet OLEDB:Database Password=YOUR_DB_PASSWORD;")
        strSQL = "UPDATE Makeup SET HairNotes = ?"
        cnnConnect.Open()
        cmdCommand2 = New OleDbCommand(strSQL, cnnConnect)
        cmdCommand2.Parameters.AddWithValue("@HairNotes", txtNotes.Text)
        ' ExecuteNonQuery returns the number of rows changed, so 0 means the table was empty. The
        ' INSERT reuses this command and its single parameter, so its ? still binds the notes
        ' text.
        If cmdCommand2.ExecuteNonQuery() = 0 Then
            cmdCommand2.CommandText = "INSERT INTO Makeup (HairNotes) VALUES (?)"
            cmdCommand2.ExecuteNonQuery()
        End If
        cnnConnect.Close()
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
    ''' Saves the notes first through the Save Notes button, which also shows its saved message, so
    ''' the report sees the current text. It then sets the shared report name and an empty formula
    ''' before opening a preview form.
    ''' </summary>
    Private Sub btnPrintNotes_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrintNotes.Click
        btnSaveNotes.PerformClick()
        gsReportFile = "notmakeup.rpt"
        gsFormula = ""
        Dim newform As New frmPreview
        newform.Show()
    End Sub

    ''' <summary>
    ''' Lists the attachments stored for this form's category, then switches to the attachments
    ''' panel.
    ''' </summary>
    Private Sub btnAttFil_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAttFil.Click
        Dim strSQL As String
        Dim strCN As String
        Dim adpData As OleDbDataAdapter
        Dim tblDocs As DataTable

        strCN = "Provider=Microsoft.Jet.OLEDB.4.0;" & "Data Source=" & gsDBFile & ";" & "Jet OLEDB:Database Password=YOUR_DB_PASSWORD;"
        ' mlCatID is numeric, so concatenating it into the SQL gives a plain number, e.g. "WHERE
        ' CatID = 19".
        strSQL = "Select * from ToDoFiles WHERE CatID = " & mlCatID
        adpData = New OleDbDataAdapter(strSQL, strCN)

        tblDocs = New DataTable

        adpData.Fill(tblDocs)
        If tblDocs.Rows.Count <> 0 Then
            grdDocs.Visible = True
            grdDocs.DataSource = tblDocs
            grdDocs.Columns(0).Visible = False
            grdDocs.Columns(1).Visible = False
            grdDocs.Columns(2).HeaderText = "File name"
            grdDocs.Columns(3).HeaderText = "Description"
            grdDocs.Font = New System.Drawing.Font("Arial", 10)
        Else
            grdDocs.Visible = False
        End If
        ' The path and description boxes are cleared so an earlier selection is not carried over.
        pnlAttach.Visible = True
        pnlAttach.BringToFront()
        pnlToDoItem.Visible = False
        pnlNotes.Visible = False
        pnlReports.Visible = False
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

    Private Sub btnBack4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBack4.Click
        mMode = ""
        pnlToDoItem.Visible = True
        pnlToDoItem.BringToFront()
        pnlNotes.Visible = False
        pnlReports.Visible = False
        pnlAttach.Visible = False
    End Sub

    ''' <summary>
    ''' The dialog result is not checked, so whatever FileName holds afterwards is copied.
    ''' btnSaveDoc_Click validates the path before using it.
    ''' </summary>
    Private Sub btnSelectFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSelectFile.Click
        OpenFileDialog1.ShowDialog()
        txtFilePath.Text = OpenFileDialog1.FileName
    End Sub

    ''' <summary>
    ''' Attaches the chosen file path and its description under this category. Three checks run
    ''' first: a path is given, the file exists on disk, and a description is entered. Each failure
    ''' shows a message and stops. Only the path is stored, not the file contents.
    ''' </summary>
    Private Sub btnSaveDoc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSaveDoc.Click
        If txtFilePath.Text = "" Then
            MessageBox.Show("Please select a file to attach.", "PrireVel Wedding Planner", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        If Not IO.File.Exists(txtFilePath.Text) = True Then
            MessageBox.Show("The selected file to attach does not exist." & Chr(13) & Chr(10) & "Please select a valid file", "PrireVel Wedding Planner", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        If txtDocDes.Text = "" Then
            MessageBox.Show("Please enter a description of the file you are attaching.", "PrireVel Wedding Planner", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        Dim strSQL As String
        Dim cnnConnect As Object
        Dim cmdCommand2 As New OleDbCommand
        Dim strCN As String
        Dim strXSQL As String
        Dim adpData As OleDbDataAdapter
        Dim tblDocs As DataTable

        cnnConnect = New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;" & "Data Source=" & gsDBFile & ";" & "Jet OLEDB:Database Password=YOUR_DB_PASSWORD;")

        ' From here on, a failing database step jumps to the message at the end of this routine.
        On Error GoTo SaveDocFailed

        'first, delete any rows with the same file name for same CatID
        strSQL = "DELETE * FROM ToDoFiles WHERE CatID = " & mlCatID & " AND FilePath = ?"
        cnnConnect.Open()
        cmdCommand2 = New OleDbCommand(strSQL, cnnConnect)
        cmdCommand2.Parameters.AddWithValue("@FilePath", txtFilePath.Text)
        ' Deleting any row with the same path first keeps one row per path per category. For
        ' example, attaching the same file again with a new description replaces the old row
        ' instead of adding a second one.
        cmdCommand2.ExecuteNonQuery()
        cnnConnect.Close()

        'and now insert the new row
        strSQL = "INSERT INTO ToDoFiles (CatID, FilePath, DocDes) VALUES (" & mlCatID & ", ?, ?)"
        ' The connection is reopened for the insert because it was closed after the delete.
        cnnConnect.Open()
        cmdCommand2 = New OleDbCommand(strSQL, cnnConnect)
        cmdCommand2.Parameters.AddWithValue("@FilePath", txtFilePath.Text)
        cmdCommand2.Parameters.AddWithValue("@DocDes", txtDocDes.Text)
        cmdCommand2.ExecuteNonQuery()
        cnnConnect.Close()
        ' From here on, errors no longer jump to SaveDocFailed. A failure while refreshing the
        ' grid is passed over and the next statement runs.
        On Error Resume Next

        MessageBox.Show("Data saved successfully", "PrireVel Wedding Planner", MessageBoxButtons.OK, MessageBoxIcon.None)

        'requery to DataGrid
        grdDocs.Columns.Clear()
        ' The columns were cleared just before rebinding, so the hidden flags and headers below
        ' apply to a fresh set of columns.
        strCN = "Provider=Microsoft.Jet.OLEDB.4.0;" & "Data Source=" & gsDBFile & ";" & "Jet OLEDB:Database Password=YOUR_DB_PASSWORD;"
        strXSQL = "Select * from ToDoFiles WHERE CatID = " & mlCatID
        adpData = New OleDbDataAdapter(strXSQL, strCN)
        tblDocs = New DataTable
        adpData.Fill(tblDocs)
        If tblDocs.Rows.Count <> 0 Then
            grdDocs.Visible = True
            grdDocs.DataSource = tblDocs
            grdDocs.Columns(0).Visible = False
            grdDocs.Columns(1).Visible = False
            grdDocs.Columns(2).HeaderText = "File name"
            grdDocs.Columns(3).HeaderText = "Description"
            grdDocs.Font = New System.Drawing.Font("Arial", 10)
        Else
            grdDocs.Visible = False
        End If

        Exit Sub
' Reached only through the error jump when the delete or the insert fails. It closes the
' connection and shows Err.Description with the message.
SaveDocFailed:
        cnnConnect.Close()
        MessageBox.Show("The file could not be attached." & vbNewLine & Err.Description, "PrireVel Wedding Planner", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
    End Sub

    ''' <summary>
    ''' After confirmation, removes the attachment row whose path is in the path box. The file on
    ''' disk is not touched. The path usually comes from clicking a grid row. The same
    ''' delete-and-requery steps as btnSaveDoc_Click follow, without the error jump.
    ''' </summary>
    Private Sub btnDeleteDoc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDeleteDoc.Click
        If txtFilePath.Text = "" Then
            MessageBox.Show("Please select a file to delete.", "PrireVel Wedding Planner", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        If MessageBox.Show("Are you sure you wish to delete the selected file?", "PrireVel Wedding Planner", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then
            Exit Sub
        End If

        Dim strSQL As String
        Dim cnnConnect As Object
        Dim cmdCommand2 As New OleDbCommand
        Dim strCN As String
        Dim strXSQL As String
        Dim adpData As OleDbDataAdapter
        Dim tblDocs As DataTable

        cnnConnect = New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;" & "Data Source=" & gsDBFile & ";" & "Jet OLEDB:Database Password=YOUR_DB_PASSWORD;")

        strSQL = "DELETE * FROM ToDoFiles WHERE CatID = " & mlCatID & " AND FilePath = ?"
        cnnConnect.Open()
        cmdCommand2 = New OleDbCommand(strSQL, cnnConnect)
        cmdCommand2.Parameters.AddWithValue("@FilePath", txtFilePath.Text)
        cmdCommand2.ExecuteNonQuery()
        cnnConnect.Close()

        'requery to DataGrid
        grdDocs.Columns.Clear()
        strCN = "Provider=Microsoft.Jet.OLEDB.4.0;" & "Data Source=" & gsDBFile & ";" & "Jet OLEDB:Database Password=YOUR_DB_PASSWORD;"
        strXSQL = "Select * from ToDoFiles WHERE CatID = " & mlCatID
        adpData = New OleDbDataAdapter(strXSQL, strCN)
        tblDocs = New DataTable
        adpData.Fill(tblDocs)
        If tblDocs.Rows.Count <> 0 Then
            grdDocs.Visible = True
            grdDocs.DataSource = tblDocs
            grdDocs.Columns(0).Visible = False
            grdDocs.Columns(1).Visible = False
            grdDocs.Columns(2).HeaderText = "File name"
            grdDocs.Columns(3).HeaderText = "Description"
            grdDocs.Font = New System.Drawing.Font("Arial", 10)
        Else
            grdDocs.Visible = False
        End If
        ' The boxes are cleared so the removed path cannot be deleted or viewed again by mistake.
        txtFilePath.Text = ""
        txtDocDes.Text = ""
    End Sub

    ''' <summary>
    ''' Copies the clicked row's path and description into the edit boxes, so View, Delete and Save
    ''' act on that attachment.
    ''' </summary>
    Private Sub grdDocs_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grdDocs.CellClick
        txtFilePath.Text = grdDocs.CurrentRow.Cells(2).Value
        txtDocDes.Text = grdDocs.CurrentRow.Cells(3).Value
    End Sub

    ''' <summary>
    ''' Opens the attachment through the shell with the program associated with its file type, after
    ''' checking that the path is set and the file exists.
    ''' </summary>
    Private Sub btnViewDoc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnViewDoc.Click
        If txtFilePath.Text = "" Then
            MessageBox.Show("Please select a file to view.", "PrireVel Wedding Planner", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        If Not IO.File.Exists(txtFilePath.Text) = True Then
            MessageBox.Show("The selected file to view does not exist." & Chr(13) & Chr(10) & "Please select a valid file", "PrireVel Wedding Planner", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        System.Diagnostics.Process.Start(txtFilePath.Text)
    End Sub

    ''' <summary>
    ''' Picks the help topic from the first visible panel, in the order details, attachments, notes,
    ''' reports. Nothing is shown when none of them is visible.
    ''' </summary>
    Private Sub picBoxHELP_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles picBoxHELP.Click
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
    ''' The three radio checks are independent, so each checked radio opens its own preview with its
    ''' report file and an empty formula. With none checked, nothing opens.
    ''' </summary>
    Private Sub btnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrint.Click
        If rad1.Checked = True Then
            gsReportFile = "makeup.rpt"
            gsFormula = ""
            Dim newform As New frmPreview
            newform.Show()
        End If
        If rad2.Checked = True Then
            gsReportFile = "supmakeup.rpt"
            gsFormula = ""
            Dim newform As New frmPreview
            newform.Show()
        End If
        If rad3.Checked = True Then
            gsReportFile = "cosmakeup.rpt"
            gsFormula = ""
            Dim newform As New frmPreview
            newform.Show()
        End If
    End Sub

    ''' <summary>
    ''' Shows the provisional booking picker only while its box is checked, in the same way as
    ''' chkProvBkDat_CheckedChanged below.
    ''' </summary>
    Private Sub chkProv_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If chkProvBkDat.Checked = True Then
            datProvBkDat.Visible = True
        Else
            datProvBkDat.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Shows the confirmation picker only while its box is checked, in the same way as
    ''' chkBkCon_CheckedChanged below.
    ''' </summary>
    Private Sub chkConf_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If chkBkCon.Checked = True Then
            datBkCon.Visible = True
        Else
            datBkCon.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Writes the details panel to the database as the only Makeup row, refreshes the countdown
    ''' entries, then returns to read-only mode through DisplayData.
    ''' </summary>
    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        ' With Option Strict Off this comparison is late-bound, and an empty selection (Nothing)
        ' compares equal to 0. So both a missing supplier and a SupID of 0 are rejected before
        ' anything is written.
        If cboSupplier.SelectedValue = 0 Then
            MessageBox.Show("A supplier must be specified.", "PrireVel Wedding Planner", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            cboSupplier.Focus()
            Exit Sub
        End If
        Dim strSQL As String
        Dim cnnConnect As Object
        Dim cmdCommand2 As New OleDbCommand

        cnnConnect = New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;" & "Data Source=" & gsDBFile & ";" & "Jet OLEDB:Database Password=YOUR_DB_PASSWORD;")

        'before saving, tidy up the dates (remove the time portion)
        Dim strConDat As String
        Dim strProvBi As String
        Dim strBkCon As String
        Dim strTrialDat As String
        Dim strTrialDat2 As String
        Dim strTrialDat3 As String
        Dim strTrialDat4 As String
        Dim strTrialDat5 As String
        ' Each date is kept as the current culture's short date, without the time.
        If chkConDat.Checked = True Then
            ' Unchecked dates are stored as empty strings, which DisplayData reads back as not
            ' set. A picker value carrying a 14:30 time is saved as the date alone.
            strConDat = datConDat.Value.ToShortDateString()
        Else
            strConDat = ""
        End If

        If chkProvBkDat.Checked = True Then
            strProvBi = datProvBkDat.Value.ToShortDateString()
        Else
            strProvBi = ""
        End If

        If chkBkCon.Checked = True Then
            strBkCon = datBkCon.Value.ToShortDateString()
        Else
            strBkCon = ""
        End If

        If chkTrialDat.Checked = True Then
            strTrialDat = datTrialDat.Value.ToShortDateString()
        Else
            strTrialDat = ""
        End If

        If chkTrialDat2.Checked = True Then
            strTrialDat2 = datTrialDat2.Value.ToShortDateString()
        Else
            strTrialDat2 = ""
        End If

        If chkTrialDat3.Checked = True Then
            strTrialDat3 = datTrialDat3.Value.ToShortDateString()
        Else
            strTrialDat3 = ""
        End If

        If chkTrialDat4.Checked = True Then
            strTrialDat4 = datTrialDat4.Value.ToShortDateString()
        Else
            strTrialDat4 = ""
        End If

        If chkTrialDat5.Checked = True Then
            strTrialDat5 = datTrialDat5.Value.ToShortDateString()
        Else
            strTrialDat5 = ""
        End If

        'first, delete all rows in the table
        strSQL = "DELETE * FROM Makeup"
        cnnConnect.Open()
        ' The delete of all rows and the insert of the new row share one transaction, so the table
        ' is not left empty if the insert fails. If an error occurs before Commit, the Finally
        ' block closes the connection, which rolls back the pending transaction. The exception
        ' then leaves the method before the success message.
        Dim trnTransaction As OleDbTransaction = cnnConnect.BeginTransaction()
        Try
        cmdCommand2 = New OleDbCommand(strSQL, cnnConnect, trnTransaction)
        cmdCommand2.ExecuteNonQuery()

        'and now insert the new row
        strSQL = "INSERT INTO Makeup (SupID, Package, Style, BMMake, MotBMake, MotGMake, OtherMake, ConDat, ProvBkDat, BkCon, TrialDat, TrialDat2, TrialDat3, TrialDat4, TrialDat5, HairNotes, AppTime, AppLoc) "
        strSQL = strSQL & "VALUES (?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?)"


        ' OLE DB binds ? markers by position, not by name. The AddWithValue calls must therefore
        ' stay in the same order as the column list, and the @ names are labels only.
        cmdCommand2 = New OleDbCommand(strSQL, cnnConnect, trnTransaction)
        cmdCommand2.Parameters.AddWithValue("@SupID", cboSupplier.SelectedValue)
        cmdCommand2.Parameters.AddWithValue("@Package", txtPackage.Text)
        cmdCommand2.Parameters.AddWithValue("@Style", txtStyle.Text)
        cmdCommand2.Parameters.AddWithValue("@BMMake", txtBMHair.Text)
        cmdCommand2.Parameters.AddWithValue("@MotBMake", txtMotBHair.Text)
        cmdCommand2.Parameters.AddWithValue("@MotGMake", txtMotGHair.Text)
        cmdCommand2.Parameters.AddWithValue("@OtherMake", txtOtherHair.Text)
        cmdCommand2.Parameters.AddWithValue("@ConDat", strConDat)
        cmdCommand2.Parameters.AddWithValue("@ProvBkDat", strProvBi)
        cmdCommand2.Parameters.AddWithValue("@BkCon", strBkCon)
        cmdCommand2.Parameters.AddWithValue("@TrialDat", strTrialDat)
        cmdCommand2.Parameters.AddWithValue("@TrialDat2", strTrialDat2)
        cmdCommand2.Parameters.AddWithValue("@TrialDat3", strTrialDat3)
        cmdCommand2.Parameters.AddWithValue("@TrialDat4", strTrialDat4)
        cmdCommand2.Parameters.AddWithValue("@TrialDat5", strTrialDat5)
        ' The notes are written into the same row, so saving the details keeps the notes box's
        ' current text instead of what was stored before.
        cmdCommand2.Parameters.AddWithValue("@HairNotes", txtNotes.Text)
        cmdCommand2.Parameters.AddWithValue("@AppTime", txtAppTime.Text)
        cmdCommand2.Parameters.AddWithValue("@AppLoc", txtAppLoc.Text)
        cmdCommand2.ExecuteNonQuery()
        trnTransaction.Commit()
        Finally
        cnnConnect.Close()
        End Try

        ' Each date string, empty when unchecked, is passed with "AUTO" and a key naming its table
        ' and column. btnDelete_Click passes empty strings under the same keys.
        MessageBox.Show("Data saved successfully", "PrireVel Wedding Planner", MessageBoxButtons.OK, MessageBoxIcon.None)

        'country count down calendar
        UpdateCountDownCalendar(strConDat, "AUTO", "Makeup.ConDat", "", 0)
        UpdateCountDownCalendar(strProvBi, "AUTO", "Makeup.ProvBkDat", "", 0)
        UpdateCountDownCalendar(strBkCon, "AUTO", "Makeup.BkCon", "", 0)
        UpdateCountDownCalendar(strTrialDat, "AUTO", "Makeup.TrialDat", "", 0)
        UpdateCountDownCalendar(strTrialDat2, "AUTO", "Makeup.TrialDat2", "", 0)
        UpdateCountDownCalendar(strTrialDat3, "AUTO", "Makeup.TrialDat3", "", 0)
        UpdateCountDownCalendar(strTrialDat4, "AUTO", "Makeup.TrialDat4", "", 0)
        UpdateCountDownCalendar(strTrialDat5, "AUTO", "Makeup.TrialDat5", "", 0)

        ' Returns to the details panel and reloads, so the form shows what was stored, including
        ' the date strings as read back.
        mMode = ""
        pnlToDoItem.Visible = True
        pnlToDoItem.BringToFront()
        pnlReports.Visible = False
        DisplayData()

    End Sub

    Private Sub chkConDat_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If chkConDat.Checked = True Then
            datConDat.Visible = True
        Else
            datConDat.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Opens the suppliers form at this form's position with the current supplier ID in glSupID. It
    ''' records this form in gFrmReturnTo with gbReturnToMenu set to False. This form is hidden, not
    ''' disposed, so it keeps its state while the other form is open.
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


    ''' <summary>
    ''' Performs the same hand-off for the costs form, passing this form's category key in glCatID.
    ''' </summary>
    Private Sub btnCosts_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCosts.Click
        glCatID = mlCatID
        gbReturnToMenu = False
        gFrmReturnTo = Me
        frmCosts.Show()
        frmCosts.Top = Me.Top
        frmCosts.Left = Me.Left
        frmCosts.Width = Me.Width
        frmCosts.Height = Me.Height
        Me.Visible = False
    End Sub

    ''' <summary>
    ''' Each date box shows its picker only while checked, and this handler and the ones below are
    ''' wired through Handles. When DisplayData sets Checked, these handlers fire as well as the
    ''' direct Visible assignments there.
    ''' </summary>
    Private Sub chkConDat_CheckedChanged_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkConDat.CheckedChanged
        If chkConDat.Checked = True Then
            datConDat.Visible = True
        Else
            datConDat.Visible = False
        End If
    End Sub

    Private Sub chkProvBkDat_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkProvBkDat.CheckedChanged
        If chkProvBkDat.Checked = True Then
            datProvBkDat.Visible = True
        Else
            datProvBkDat.Visible = False
        End If
    End Sub

    Private Sub chkBkCon_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkBkCon.CheckedChanged
        If chkBkCon.Checked = True Then
            datBkCon.Visible = True
        Else
            datBkCon.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' The five trial date pickers follow the same rule, one handler per box.
    ''' </summary>
    Private Sub chkTrialDat_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkTrialDat.CheckedChanged
        If chkTrialDat.Checked = True Then
            datTrialDat.Visible = True
        Else
            datTrialDat.Visible = False
        End If
    End Sub

    Private Sub chkTrialDat2_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkTrialDat2.CheckedChanged
        If chkTrialDat2.Checked = True Then
            datTrialDat2.Visible = True
        Else
            datTrialDat2.Visible = False
        End If
    End Sub

    Private Sub chkTrialDat3_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkTrialDat3.CheckedChanged
        If chkTrialDat3.Checked = True Then
            datTrialDat3.Visible = True
        Else
            datTrialDat3.Visible = False
        End If
    End Sub

    Private Sub chkTrialDat4_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkTrialDat4.CheckedChanged
        If chkTrialDat4.Checked = True Then
            datTrialDat4.Visible = True
        Else
            datTrialDat4.Visible = False
        End If
    End Sub

    Private Sub chkTrialDat5_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkTrialDat5.CheckedChanged
        If chkTrialDat5.Checked = True Then
            datTrialDat5.Visible = True
        Else
            datTrialDat5.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Reloads the supplier list each time the drop-down opens, so supplier rows added since the
    ''' last load appear. The current SupID is kept and reselected after rebinding, and with no
    ''' selection the box is left empty.
    ''' </summary>
    Private Sub cboSupplier_DropDown(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboSupplier.DropDown
        Dim strSQL As String
        Dim strCN As String
        Dim adpAdapter As OleDbDataAdapter
        Dim tblSup As DataTable
        ' Read before DataSource is replaced, because rebinding changes the selection.
        Dim oSupID As Object = cboSupplier.SelectedValue

        strCN = "Provider=Microsoft.Jet.OLEDB.4.0;" & "Data Source=" & gsDBFile & ";" & "Jet OLEDB:Database Password=YOUR_DB_PASSWORD;"
        strSQL = "SELECT SupID, SupNam " & _
                 "FROM Suppliers " & _
                 "ORDER BY SupNam;"
        adpAdapter = New OleDbDataAdapter(strSQL, strCN)
        tblSup = New DataTable
        adpAdapter.Fill(tblSup)
        cboSupplier.DataSource = tblSup
        cboSupplier.DisplayMember = "SupNam"
        cboSupplier.ValueMember = "SupID"
        If oSupID Is Nothing Then
            cboSupplier.SelectedIndex = -1
        Else
            cboSupplier.SelectedValue = oSupID
        End If
    End Sub

    ''' <summary>
    ''' Edit mode unlocks the inputs in the details panel and disables the buttons inside it. It
    ''' then swaps Update and Delete for Save and Cancel, which are enabled after the loop so they
    ''' stay usable.
    ''' </summary>
    Private Sub btnUpdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUpdate.Click
        Dim ctl As Control
        For Each ctl In Me.pnlToDoItem.Controls()
            If TypeOf ctl Is TextBox Then ctl.Enabled = True
            If TypeOf ctl Is ComboBox Then ctl.Enabled = True
            If TypeOf ctl Is CheckBox Then ctl.Enabled = True
            If TypeOf ctl Is DateTimePicker Then ctl.Enabled = True
            If TypeOf ctl Is Button Then ctl.Enabled = False
        Next

        btnUpdate.Visible = False
        btnSave.Visible = True
        btnSave.Enabled = True
        btnCancel.Visible = True
        btnCancel.Enabled = True
        btnDelete.Visible = False
        btnDelete.Enabled = False
    End Sub

    ''' <summary>
    ''' Discards edits by reloading the stored record, which also restores read-only mode.
    ''' </summary>
    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        DisplayData()
    End Sub

    ''' <summary>
    ''' After confirmation, removes the whole makeup record, clears every date key in the countdown
    ''' calendar, and reloads the now-empty form. Stored notes are removed too, because they live in
    ''' the same Makeup rows.
    ''' </summary>
    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        If MessageBox.Show("Are you sure you wish to delete this entry?" & Chr(13) & Chr(10) & "This cannot be undone.", "PrireVel Wedding Planner", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then
            Exit Sub
        End If

        Dim strSQL As String
        Dim cnnConnect As Object
        Dim cmdCommand2 As New OleDbCommand

        cnnConnect = New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;" & "Data Source=" & gsDBFile & ";" & "Jet OLEDB:Database Password=YOUR_DB_PASSWORD;")

        'delete all rows in the table
        strSQL = "DELETE * FROM Makeup"
        ' Unlike btnSave_Click, this delete runs without a transaction, and the calendar keys
        ' below are cleared after it.
        cnnConnect.Open()
        cmdCommand2 = New OleDbCommand(strSQL, cnnConnect)
        cmdCommand2.ExecuteNonQuery()
        cnnConnect.Close()

        'country count down calendar
        UpdateCountDownCalendar("", "AUTO", "Makeup.ConDat", "", 0)
        UpdateCountDownCalendar("", "AUTO", "Makeup.ProvBkDat", "", 0)
        UpdateCountDownCalendar("", "AUTO", "Makeup.BkCon", "", 0)
        UpdateCountDownCalendar("", "AUTO", "Makeup.TrialDat", "", 0)
        UpdateCountDownCalendar("", "AUTO", "Makeup.TrialDat2", "", 0)
        UpdateCountDownCalendar("", "AUTO", "Makeup.TrialDat3", "", 0)
        UpdateCountDownCalendar("", "AUTO", "Makeup.TrialDat4", "", 0)
        UpdateCountDownCalendar("", "AUTO", "Makeup.TrialDat5", "", 0)

        ' With the table empty, DisplayData takes its Else branch, which resets every input and
        ' clears the notes box.
        DisplayData()

    End Sub

End Class
