Imports System.Data.OleDb
''' <summary>
''' The form keeps no record data in fields; every handler builds its own connection string from
''' gsDBFile and opens a fresh adapter or connection.
''' </summary>
Public Class frmPhotographer

    ''' <summary>
    ''' Each assignment to this field in the class sets it to an empty string: DisplayData,
    ''' btnSave_Click and the Back buttons on the notes and attachment panels.
    ''' </summary>
    Public mMode As String
    Public mlCatID As Long

    ''' <summary>
    ''' Sets up headings and the wedding line, binds the supplier list, loads any saved booking,
    ''' then colours the form and locks the entry panel. The supplier list must be bound before
    ''' DisplayData runs, because DisplayData selects the saved supplier by its SupID value.
    ''' </summary>
    Private Sub frmPhotographer_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' State which category ID this form accesses
        mlCatID = 10

        Label1.Text = "Photographer"
        lblSupNam.Text = "Photographer"
        lblSupNam2.Text = "Photographer"
        Label3.Text = "Photographer Reports"

        ' Display brides and grooms
        lblBrideGroom.Text = "Wedding of " + gsBride + " and " + gsGroom

        ' Did the user state a wedding date?
        If gsWeddingDate = "" Then
            lblWeddingDate.Text = ""
        Else
            ' With glDaysLeft = 45 the second part reads "(45 days to go)", placed after "on " and
            ' the date text exactly as it is stored in gsWeddingDate.
            lblWeddingDate.Text = "on " + gsWeddingDate + " (" + CStr(glDaysLeft) + " days to go)"
        End If

        Dim strConnection As String
        Dim strSQL As String
        Dim oDA As OleDbDataAdapter
        Dim tblSup As DataTable
        Dim ctrl As Control

        ' --- Supplier name ---

        strConnection = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" + gsDBFile + ";Jet OLEDB:Database Password=YOUR_DB_PASSWORD;"
        ' Suppliers are sorted by name for display, but the combo's value is SupID, and that id is
        ' what btnSave_Click stores in Photo.
        strSQL = "SELECT SupID, SupNam FROM Suppliers ORDER BY SupNam;"
        oDA = New OleDbDataAdapter(strSQL, strConnection)
        tblSup = New DataTable
        oDA.Fill(tblSup)
        cboSupplier.DataSource = tblSup
        cboSupplier.DisplayMember = "SupNam"
        cboSupplier.ValueMember = "SupID"
        ' Starts with no supplier chosen; DisplayData then selects the saved one if a booking
        ' exists.
        cboSupplier.SelectedValue = -1


        ' Fill data if any has been saved in this category in the past
        DisplayData()


        ' make form background colour pink
        Me.BackColor = Color.FromArgb(255, 240, 245)

        ' make the form's labels and panels pink too
        For Each ctrl In Me.Controls
            ' Only controls placed directly on the form are recoloured here: labels and panels go
            ' pink and buttons grey. Controls nested inside a panel are not reached by this loop.
            If TypeOf ctrl Is Label Then
                ctrl.BackColor = Color.FromArgb(255, 240, 245)
            End If
            If TypeOf ctrl Is Panel Then
                ctrl.BackColor = Color.FromArgb(255, 240, 245)
            End If
            If TypeOf ctrl Is Button Then
                ctrl.BackColor = Color.FromArgb(194, 194, 194)
            End If
        Next

        ' disable all controls, except labels and main menu button
        ' this avoids errors that would occur if the user was allowed to change something
        For Each ctrl In pnlToDoItem.Controls
            ' The entry panel starts locked so nothing can be changed until Update is pressed.
            ' DisplayData repeats this lock and also re-enables the panel's buttons.
            If TypeOf ctrl Is TextBox Then
                ctrl.Enabled = False
            End If
            If TypeOf ctrl Is ComboBox Then
                ctrl.Enabled = False
            End If
            If TypeOf ctrl Is CheckBox Then
                ctrl.Enabled = False
            End If
            If TypeOf ctrl Is DateTimePicker Then
                ctrl.Enabled = False
            End If
        Next

    End Sub

    ''' <summary>
    ''' Closing from the entry panel asks for confirmation, and choosing No cancels the close. From
    ''' any other panel the form closes without asking. After the check, End stops the whole
    ''' application, not just this form.
    ''' </summary>
    Private Sub frmPhotographer_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        If pnlToDoItem.Visible Then
            ' The prompt appears only while the entry panel is visible, the only place where
            ' unsaved booking edits can exist.
            If MessageBox.Show("Are you sure you wish to exit PrireVel Wedding Planner?" + vbNewLine + "Any unsaved work will be lost.", "PrireVel Wedding Planner", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
                e.Cancel = True
                Exit Sub
            End If
        End If
        End
    End Sub

    ''' <summary>
    ''' Reloads the entry panel from the database and returns it to view mode. Load, Cancel, Save
    ''' and Delete all call it, so it is the one place that turns stored text back into the controls
    ''' and resets the buttons.
    ''' </summary>
    Private Sub DisplayData()
        Dim strConnection As String
        Dim strSQL As String
        Dim oDA As OleDbDataAdapter
        Dim tblPho As DataTable
        Dim ctrl As Control, row As DataRow

        strConnection = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" + gsDBFile + ";Jet OLEDB:Database Password=YOUR_DB_PASSWORD;"

        ' The inner join leaves out a Photo row whose SupID matches no supplier. That includes a
        ' notes-only row saved by btnSaveNotes_Click, which is why the Else branch reads notes
        ' separately.
        strSQL = "SELECT Photo.*, Suppliers.SupNam " & _
            "FROM Photo INNER JOIN Suppliers ON Photo.SupID = Suppliers.SupID;"

        oDA = New OleDbDataAdapter(strSQL, strConnection)
        tblPho = New DataTable

        ' Clearing the mode here means every return to view mode leaves it empty.
        mMode = ""
        oDA.Fill(tblPho)

        If tblPho.Rows.Count <> 0 Then
            ' Only the first row is read, which matches the rule that Photo holds at most one row.
            row = tblPho.Rows(0)
            ' Selecting by value requires the supplier list to be bound already. Form_Load binds
            ' it before its first call here.
            cboSupplier.SelectedValue = row("SupID")
            txtPackage.Text = row("Package")
            txtPhotoTime.Text = row("PhotoTime")

            ' Dates are stored as text, and an empty string means "not set". For example, ConDat =
            ' "" unchecks chkConDat and hides its picker. Otherwise the text is parsed into the
            ' picker with the current culture, the same culture btnSave_Click used to write it.
            ' Setting Checked also fires the CheckedChanged handler, which sets the same
            ' visibility.
            If row("ConDat") = "" Then
                chkConDat.Checked = False
                datConDat.Visible = False
            Else
                chkConDat.Checked = True
                datConDat.Visible = True
                datConDat.Value = row("ConDat")
            End If

            If row("ProvBkDat") = "" Then
                chkProvBkDat.Checked = False
                datProvBkDat.Visible = False
            Else
                chkProvBkDat.Checked = True
                datProvBkDat.Visible = True
                datProvBkDat.Value = row("ProvBkDat")
            End If

            If row("BkCon") = "" Then
                chkBkCon.Checked = False
                datBkCon.Visible = False
            Else
                chkBkCon.Checked = True
                datBkCon.Visible = True
                datBkCon.Value = row("BkCon")
            End If

            If row("ProfDat") = "" Then
                chkProfDat.Checked = False
                datProfDat.Visible = False
            Else
                chkProfDat.Checked = True
                datProfDat.Visible = True
                datProfDat.Value = row("ProfDat")
            End If

            If row("OrdDat") = "" Then
                chkOrdDat.Checked = False
                datOrdDat.Visible = False
            Else
                chkOrdDat.Checked = True
                datOrdDat.Visible = True
                datOrdDat.Value = row("OrdDat")
            End If

            If row("DelDat") = "" Then
                chkDelDat.Checked = False
                datDelDat.Visible = False
            Else
                chkDelDat.Checked = True
                datDelDat.Visible = True
                datDelDat.Value = row("DelDat")
            End If

            ' Delivery colour goes in as combo text, not as a list index, so a stored value that
            ' is not in the list still shows.
            cboDelCol.Text = row("DelCol")
            txtDelWho.Text = row("DelWho")
            txtDelInfo.Text = row("DelInfo")
            txtNotes.Text = row("PhotoNotes")

        Else
            ' With no booking, every field is blanked and every date checkbox is cleared, so
            ' nothing from an earlier display stays on screen.
            cboSupplier.Text = ""
            cboSupplier.SelectedIndex = -1
            txtPackage.Text = ""
            txtPhotoTime.Text = ""
            chkConDat.Checked = False
            datConDat.Visible = False
            chkProvBkDat.Checked = False
            datProvBkDat.Visible = False
            chkBkCon.Checked = False
            datBkCon.Visible = False
            chkProfDat.Checked = False
            datProfDat.Visible = False
            chkOrdDat.Checked = False
            datOrdDat.Visible = False
            chkDelDat.Checked = False
            datDelDat.Visible = False
            cboDelCol.SelectedIndex = -1
            txtDelWho.Text = ""
            txtDelInfo.Text = ""
            txtNotes.Text = ""
            ' Notes saved on the Notes page before any supplier was chosen are in a row of their own.
            oDA = New OleDbDataAdapter("SELECT PhotoNotes FROM Photo", strConnection)
            tblPho = New DataTable
            oDA.Fill(tblPho)
            If tblPho.Rows.Count <> 0 Then txtNotes.Text = tblPho.Rows(0).Item("PhotoNotes")

        End If

        ' disable all controls, except labels and main menu button
        ' this avoids errors that would occur if the user was allowed to change something
        For Each ctrl In pnlToDoItem.Controls
            ' Inputs are locked while buttons inside the panel are re-enabled. This reverses
            ' btnUpdate_Click, which does the opposite while editing.
            If TypeOf ctrl Is TextBox Then
                ctrl.Enabled = False
            End If
            If TypeOf ctrl Is ComboBox Then
                ctrl.Enabled = False
            End If
            If TypeOf ctrl Is CheckBox Then
                ctrl.Enabled = False
            End If
            If TypeOf ctrl Is DateTimePicker Then
                ctrl.Enabled = False
            End If
            If TypeOf ctrl Is Button Then
                ctrl.Enabled = True
            End If
        Next

        ' View mode: Update and Delete are offered, while Save and Cancel are hidden and disabled.
        ' These four lines run after the loop, so they override the blanket button enable above.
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
    ''' Shows the to-do list at this form's position and size, then disposes this form. btnMainMenu,
    ''' btnMainMenu4 and btnMainMenu5 do exactly the same from the other panels.
    ''' </summary>
    Private Sub btnMainMenu2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMainMenu2.Click
        frmToDoList.Show()
        frmToDoList.Top = Me.Top
        frmToDoList.Left = Me.Left
        frmToDoList.Width = Me.Width
        frmToDoList.Height = Me.Height
        Me.Dispose()
    End Sub

    Private Sub btnBack_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBack.Click
        ' Leaves the reports panel for the entry panel.
        pnlToDoItem.Visible = True
        pnlToDoItem.BringToFront()
        pnlReports.Visible = False
    End Sub

    Private Sub frmPhotographer_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        ' When the form first appears, both the entry panel and the reports panel are visible,
        ' with the entry panel in front. picBoxHELP_Click checks the entry panel first, so its
        ' help topic wins in this state.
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

    Private Sub btnReports_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReports.Click
        ' Each panel switch shows one panel, brings it to the front and hides the others it could
        ' overlap.
        pnlReports.Visible = True
        pnlReports.BringToFront()
        pnlToDoItem.Visible = False
        pnlAttach.Visible = False
        pnlNotes.Visible = False

    End Sub


    Private Sub btnBack3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBack3.Click
        ' Returns from the notes panel to the entry panel without saving the notes.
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
    ''' Saves only the notes text, without touching the booking fields. The notes are written into
    ''' the existing Photo row if there is one, otherwise into a new row of their own.
    ''' </summary>
    Private Sub btnSaveNotes_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSaveNotes.Click

        Dim strConnection As String
        Dim strSQL As String
        Dim oDC As New OleDbCommand
        Dim oCN As OleDbConnection

        ' open connection
        strConnection = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" + gsDBFile + ";Jet OLEDB:Database Password=YOUR_DB_PASSWORD;"
        oCN = New OleDbConnection(strConnection)

        ' There is no WHERE clause, so this updates every Photo row, of which there is at most
        ' one. With no saved entry the notes go into a new row with no supplier.
        strSQL = "UPDATE Photo SET PhotoNotes = ?"

        ' build SQL command
        oCN.Open()

        ' execute command 
        oDC = New OleDbCommand(strSQL, oCN)
        ' OleDb binds "?" placeholders by position, so the parameter name is only a label.
        oDC.Parameters.AddWithValue("@PhotoNotes", txtNotes.Text)
        If oDC.ExecuteNonQuery() = 0 Then
            ' ExecuteNonQuery returned 0 rows affected, so no Photo row exists yet. The command
            ' keeps its parameter collection, so the INSERT's single "?" receives the same notes
            ' text.
            oDC.CommandText = "INSERT INTO Photo (PhotoNotes) VALUES (?)"
            oDC.ExecuteNonQuery()
        End If

        ' close connection
        oCN.Close()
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
    ''' Clicking Save Notes first writes the current text, so the report reads what is on screen.
    ''' Its success message appears before the preview opens.
    ''' </summary>
    Private Sub btnPrintNotes_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrintNotes.Click

        ' save data before printing
        btnSaveNotes.PerformClick()

        ' print report
        gsReportFile = "notphoto.rpt"
        ' The report name and formula are shared globals, set just before a new preview form is
        ' created and shown. The empty formula applies no filter text.
        gsFormula = ""
        Dim frmPreview As New frmPreview
        frmPreview.Show()

    End Sub

    ''' <summary>
    ''' Opens the attachments panel and lists this category's files. The grid is hidden when the
    ''' category has none, and the entry fields are cleared.
    ''' </summary>
    Private Sub btnAttFil_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAttFil.Click

        Dim strConnection As String
        Dim strSQL As String
        Dim oDA As OleDbDataAdapter
        Dim tblNot As DataTable

        ' open connection
        strConnection = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" + gsDBFile + ";Jet OLEDB:Database Password=YOUR_DB_PASSWORD;"

        ' The query uses SELECT *, so the grid columns follow the table's column order. Columns 2
        ' and 3 are taken as the path and the description, here and in grdDocs_CellClick.
        strSQL = "Select * from ToDoFiles WHERE CatID = " + CStr(mlCatID)
        oDA = New OleDbDataAdapter(strSQL, strConnection)
        tblNot = New DataTable
        oDA.Fill(tblNot)

        If tblNot.Rows.Count <> 0 Then
            grdDocs.Visible = True
            grdDocs.DataSource = tblNot
            ' The first two columns are hidden by position, so only the file path and its
            ' description are shown.
            grdDocs.Columns(0).Visible = False
            grdDocs.Columns(1).Visible = False
            grdDocs.Columns(2).HeaderText = "File name"
            grdDocs.Columns(3).HeaderText = "Description"
            grdDocs.Font = New Font("Arial", 10)
        Else
            grdDocs.Visible = False
        End If

        pnlAttach.Visible = True
        pnlAttach.BringToFront()
        pnlToDoItem.Visible = False
        pnlNotes.Visible = False
        pnlReports.Visible = False

        txtFilePath.Text = ""
        txtDocDes.Text = ""

    End Sub


    ''' <summary>
    ''' Same hand-back to the to-do list as the other main menu buttons.
    ''' </summary>
    Private Sub btnMainMenu5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMainMenu5.Click
        frmToDoList.Show()
        frmToDoList.Top = Me.Top
        frmToDoList.Left = Me.Left
        frmToDoList.Width = Me.Width
        frmToDoList.Height = Me.Height
        Me.Dispose()
    End Sub

    Private Sub btnBack4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBack4.Click
        ' Returns to the entry panel from the attachments panel and hides every other panel.
        mMode = ""
        pnlToDoItem.Visible = True
        pnlToDoItem.BringToFront()
        pnlNotes.Visible = False
        pnlReports.Visible = False
        pnlAttach.Visible = False
    End Sub

    Private Sub btnSelectFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSelectFile.Click
        ' The dialog result is not checked; the text box takes whatever FileName holds after the
        ' dialog closes.
        OpenFileDialog1.ShowDialog()
        txtFilePath.Text = OpenFileDialog1.FileName
    End Sub

    ''' <summary>
    ''' Attaches the chosen file by recording its path and description under this category. The file
    ''' itself is not copied, so the record only works while the file stays at that path.
    ''' </summary>
    Private Sub btnSaveDoc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSaveDoc.Click

        Dim strConnection As String
        Dim strSQL As String
        Dim oDC As New OleDbCommand
        Dim oCN As OleDbConnection
        Dim strSQLSelect As String, strConnect As String
        Dim oDA As OleDbDataAdapter
        Dim tblNot As DataTable

        ' check that a file has been selected for upload
        If txtFilePath.Text = "" Then
            MessageBox.Show("Please select a file to attach.", "PrireVel Wedding Planner", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        ' check file chosen exists
        If Not IO.File.Exists(txtFilePath.Text) Then
            MessageBox.Show("The selected file to attach does not exist." + vbCrLf + "Please select a valid file", "PrireVel Wedding Planner", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        ' check that a description has been entered
        If txtDocDes.Text = "" Then
            MessageBox.Show("Please enter a description of the file you are attaching.", "PrireVel Wedding Planner", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If


        ' open connection
        strConnection = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" + gsDBFile + ";Jet OLEDB:Database Password=YOUR_DB_PASSWORD;"
        oCN = New OleDbConnection(strConnection)

        ' delete any old data
        On Error Resume Next
        ' From here on, On Error Resume Next makes any failing statement fall through to the next
        ' one, and Err is checked once after both commands. Deleting the same path first means
        ' attaching a file again replaces its description. For example, attaching the same path
        ' twice with descriptions A and then B leaves one row with B.
        strSQL = "DELETE * FROM ToDoFiles WHERE CatID = " + CStr(mlCatID) + " AND FilePath = ?"

        ' build SQL command
        oCN.Open()

        ' execute command 
        oDC = New OleDbCommand(strSQL, oCN)
        ' Only the path is a parameter; the category id is joined into the text as a number.
        oDC.Parameters.AddWithValue("@FilePath", txtFilePath.Text)
        oDC.ExecuteNonQuery()

        ' close connection
        oCN.Close()

        ' The parameters must be added in the same order as the two "?" marks: path first, then
        ' description.
        strSQL = "INSERT INTO ToDoFiles (CatID, FilePath, DocDes) VALUES (" + CStr(mlCatID) + ", ?, ?)"

        ' put data in table
        ' build SQL command
        oCN.Open()

        ' execute command 
        oDC = New OleDbCommand(strSQL, oCN)
        oDC.Parameters.AddWithValue("@FilePath", txtFilePath.Text)
        oDC.Parameters.AddWithValue("@DocDes", txtDocDes.Text)
        oDC.ExecuteNonQuery()

        ' close connection
        oCN.Close()
        ' This reports the first error raised by any statement since On Error Resume Next, whether
        ' in the delete or in the insert.
        If Err.Number <> 0 Then
            MessageBox.Show("The file could not be attached." + vbCrLf + Err.Description, "PrireVel Wedding Planner", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        MessageBox.Show("Data saved successfully", "PrireVel Wedding Planner", MessageBoxButtons.OK, MessageBoxIcon.None)

        ' redisplay grid (which should now include the new file)
        grdDocs.Columns.Clear()
        ' The old columns are cleared before rebinding so the grid rebuilds them from the new
        ' table. Then the same hide and rename steps as btnAttFil_Click run on columns 0 to 3.
        strConnect = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" + gsDBFile + ";Jet OLEDB:Database Password=YOUR_DB_PASSWORD;"
        strSQLSelect = "Select * from ToDoFiles WHERE CatID = " + CStr(mlCatID)
        oDA = New OleDbDataAdapter(strSQLSelect, strConnect)
        tblNot = New DataTable
        oDA.Fill(tblNot)
        If tblNot.Rows.Count <> 0 Then
            grdDocs.Visible = True
            grdDocs.DataSource = tblNot
            grdDocs.Columns(0).Visible = False
            grdDocs.Columns(1).Visible = False
            grdDocs.Columns(2).HeaderText = "File name"
            grdDocs.Columns(3).HeaderText = "Description"
            grdDocs.Font = New Font("Arial", 10)
        Else
            grdDocs.Visible = False
        End If

    End Sub


    Private Sub btnDeleteDoc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDeleteDoc.Click

        Dim strConnection As String
        Dim strSQL As String
        Dim oDC As New OleDbCommand
        Dim oCN As OleDbConnection
        Dim strSQLSelect As String, strConnect As String
        Dim oDA As OleDbDataAdapter
        Dim tblNot As DataTable

        ' check that a file has been selected for deletion
        If txtFilePath.Text = "" Then
            MessageBox.Show("Please select a file to delete.", "PrireVel Wedding Planner", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        ' are you sure?
        If MessageBox.Show("Are you sure you wish to delete the selected file?", "PrireVel Wedding Planner", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If

        ' open connection
        strConnection = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" + gsDBFile + ";Jet OLEDB:Database Password=YOUR_DB_PASSWORD;"
        oCN = New OleDbConnection(strConnection)

        ' delete the selected file entry
        strSQL = "DELETE * FROM ToDoFiles WHERE CatID = " + CStr(mlCatID) + " AND FilePath = ?"

        ' build SQL command
        oCN.Open()

        ' execute command 
        oDC = New OleDbCommand(strSQL, oCN)
        ' Every row of this category with exactly this path text is removed. A path typed by hand
        ' that matches nothing deletes nothing, and no message says so.
        oDC.Parameters.AddWithValue("@FilePath", txtFilePath.Text)
        oDC.ExecuteNonQuery()

        ' close connection
        oCN.Close()

        ' redisplay grid
        grdDocs.Columns.Clear()
        strConnect = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" + gsDBFile + ";Jet OLEDB:Database Password=YOUR_DB_PASSWORD;"
        strSQLSelect = "Select * from ToDoFiles WHERE CatID = " + CStr(mlCatID)
        oDA = New OleDbDataAdapter(strSQLSelect, strConnect)
        tblNot = New DataTable
        oDA.Fill(tblNot)
        If tblNot.Rows.Count <> 0 Then
            grdDocs.Visible = True
            grdDocs.DataSource = tblNot
            grdDocs.Columns(0).Visible = False
            grdDocs.Columns(1).Visible = False
            grdDocs.Columns(2).HeaderText = "File name"
            grdDocs.Columns(3).HeaderText = "Description"
            grdDocs.Font = New Font("Arial", 10)
        Else
            grdDocs.Visible = False
        End If

        ' clear entry fields
        txtFilePath.Text = ""
        ' The fields are cleared so the deleted path cannot be submitted again by a second click.
        txtDocDes.Text = ""

    End Sub


    ''' <summary>
    ''' Copies the clicked row's path and description into the entry fields, which Save, Delete and
    ''' View then act on.
    ''' </summary>
    Private Sub grdDocs_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grdDocs.CellClick

        txtFilePath.Text = grdDocs.CurrentRow.Cells(2).Value
        txtDocDes.Text = grdDocs.CurrentRow.Cells(3).Value

    End Sub

    ''' <summary>
    ''' Opens the file in the text box with Process.Start, so the system's default program for that
    ''' file type handles it.
    ''' </summary>
    Private Sub btnViewDoc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnViewDoc.Click

        ' check that a file has been selected to view
        If txtFilePath.Text = "" Then
            MessageBox.Show("Please select a file to view.", "PrireVel Wedding Planner", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        ' check file chosen exists
        If Not IO.File.Exists(txtFilePath.Text) Then
            MessageBox.Show("The selected file to view does not exist." + vbCrLf + "Please select a valid file", "PrireVel Wedding Planner", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        ' open the file
        System.Diagnostics.Process.Start(txtFilePath.Text)

    End Sub


    Private Sub picBoxHELP_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles picBoxHELP.Click
        ' The help file comes from the global gsHelpFile, and the topic depends on the first
        ' visible panel, checked in the order entry, attachments, notes, reports.
        HelpProvider1.HelpNamespace = gsHelpFile
        If pnlToDoItem.Visible Then
            Help.ShowHelp(Me, HelpProvider1.HelpNamespace, HelpNavigator.Topic, "topic files\listinfo.htm")
        ElseIf pnlAttach.Visible Then
            Help.ShowHelp(Me, HelpProvider1.HelpNamespace, HelpNavigator.Topic, "topic files\listfiles.htm")
        ElseIf pnlNotes.Visible Then
            Help.ShowHelp(Me, HelpProvider1.HelpNamespace, HelpNavigator.Topic, "topic files\listnotes.htm")
        ElseIf pnlReports.Visible Then
            Help.ShowHelp(Me, HelpProvider1.HelpNamespace, HelpNavigator.Topic, "topic files\listreps.htm")
        End If
    End Sub


    Private Sub btnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrint.Click

        ' Each radio button selects one report file, and every report opens in a new preview form
        ' with an empty formula. If no radio button is checked, nothing happens.
        If rad1.Checked = True Then
            ' print the report
            gsReportFile = "photo.rpt"
            gsFormula = ""
            Dim frmPreview As New frmPreview
            frmPreview.Show()
        End If

        If rad2.Checked = True Then
            ' print the report
            gsReportFile = "supphoto.rpt"
            gsFormula = ""
            Dim frmPreview As New frmPreview
            frmPreview.Show()
        End If

        If rad3.Checked = True Then
            ' print the report
            gsReportFile = "cosphoto.rpt"
            gsFormula = ""
            Dim frmPreview As New frmPreview
            frmPreview.Show()
        End If

    End Sub

    Private Sub chkProv_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkProvBkDat.CheckedChanged
        ' A picker is shown only while its checkbox is ticked. btnSave_Click decides by the
        ' checkbox alone, so a hidden picker's value is never saved.
        If chkProvBkDat.Checked = True Then
            datProvBkDat.Visible = True
        Else
            datProvBkDat.Visible = False
        End If
    End Sub

    Private Sub chkConf_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkBkCon.CheckedChanged
        If chkBkCon.Checked = True Then
            datBkCon.Visible = True
        Else
            datBkCon.Visible = False
        End If
    End Sub


    ''' <summary>
    ''' Saves the booking as a whole: it builds the six date strings, replaces the Photo row in a
    ''' transaction, pushes the dates to the count down calendar, then returns to view mode through
    ''' DisplayData.
    ''' </summary>
    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        If cboSupplier.SelectedValue = 0 Then
            MessageBox.Show("A supplier must be specified.", "PrireVel Wedding Planner", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            cboSupplier.Focus()
            Exit Sub
        End If

        Dim strConnection As String
        Dim strSQL As String
        Dim oDC As New OleDbCommand
        Dim oCN As OleDbConnection
        Dim strConDat As String, strBkCon As String, strProfDat As String
        Dim strOrdDat As String, strDelDat As String, strProvBkDat As String

        ' get dates ready to store
        If chkConDat.Checked = True Then
            ' Keeps the current culture's short date form of the value, dropping the time. With a
            ' dd/MM/yyyy short date, this is dd/MM/yyyy.
            ' DisplayData converts this text back with the current culture, so that culture must
            ' read it the same way.
            strConDat = datConDat.Value.ToShortDateString()
        Else
            strConDat = ""
        End If

        If chkProvBkDat.Checked = True Then
            strProvBkDat = datProvBkDat.Value.ToShortDateString()
        Else
            strProvBkDat = ""
        End If

        If chkBkCon.Checked = True Then
            strBkCon = datBkCon.Value.ToShortDateString()
        Else
            strBkCon = ""
        End If

        If chkProfDat.Checked = True Then
            strProfDat = datProfDat.Value.ToShortDateString()
        Else
            strProfDat = ""
        End If

        If chkOrdDat.Checked = True Then
            strOrdDat = datOrdDat.Value.ToShortDateString()
        Else
            strOrdDat = ""
        End If

        If chkDelDat.Checked = True Then
            strDelDat = datDelDat.Value.ToShortDateString()
        Else
            strDelDat = ""
        End If

        ' open connection
        strConnection = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" + gsDBFile + ";Jet OLEDB:Database Password=YOUR_DB_PASSWORD;"
        ' Photo holds at most one row. The old row is deleted before the new one is inserted, in
        ' one transaction, and DisplayData only reads the first row. If the insert fails, the
        ' delete is rolled back.
        oCN = New OleDbConnection(strConnection)

        ' delete any old data
        strSQL = "DELETE * FROM Photo"

        ' build SQL command
        oCN.Open()
        Dim oTR As OleDbTransaction = oCN.BeginTransaction()
        Try

        ' execute command 
        oDC = New OleDbCommand(strSQL, oCN, oTR)
        oDC.ExecuteNonQuery()

        ' build SQL command
        strSQL = "INSERT INTO Photo (SupID, Package, PhotoTime, PhotoNotes, ConDat, ProvBkDat, BkCon, ProfDat, OrdDat, DelDat, DelCol, DelWho, DelInfo) "
        strSQL = strSQL + "VALUES (?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?)"

        ' execute command 
        oDC = New OleDbCommand(strSQL, oCN, oTR)
        ' SelectedValue holds the SupID bound in Form_Load or cboSupplier_DropDown, not the
        ' displayed name. The parameters follow the column order of the INSERT, because OleDb
        ' matches them by position.
        oDC.Parameters.AddWithValue("@SupID", cboSupplier.SelectedValue)
        oDC.Parameters.AddWithValue("@Package", txtPackage.Text)
        oDC.Parameters.AddWithValue("@PhotoTime", txtPhotoTime.Text)
        ' The notes field is written here too, so saving the booking also stores the current text
        ' of the notes panel.
        oDC.Parameters.AddWithValue("@PhotoNotes", txtNotes.Text)
        oDC.Parameters.AddWithValue("@ConDat", strConDat)
        oDC.Parameters.AddWithValue("@ProvBkDat", strProvBkDat)
        oDC.Parameters.AddWithValue("@BkCon", strBkCon)
        oDC.Parameters.AddWithValue("@ProfDat", strProfDat)
        oDC.Parameters.AddWithValue("@OrdDat", strOrdDat)
        oDC.Parameters.AddWithValue("@DelDat", strDelDat)
        oDC.Parameters.AddWithValue("@DelCol", cboDelCol.Text)
        oDC.Parameters.AddWithValue("@DelWho", txtDelWho.Text)
        oDC.Parameters.AddWithValue("@DelInfo", txtDelInfo.Text)
        oDC.ExecuteNonQuery()
        ' Commit runs only if both commands succeeded. If either throws, Finally closes the
        ' connection and the exception leaves the method, skipping the message, the calendar calls
        ' and the redisplay below.
        oTR.Commit()

        ' close connection
        Finally
            oCN.Close()
        End Try
        MessageBox.Show("Data saved successfully", "PrireVel Wedding Planner", MessageBoxButtons.OK, MessageBoxIcon.None)

        ' save dates to count down calendar
        UpdateCountDownCalendar(strConDat, "AUTO", "Photo.ConDat", "", 0)
        ' Each date goes to the calendar under a key naming its Photo column; an unchecked date is
        ' passed as "". btnDelete_Click clears the same six keys with empty strings, so the key
        ' texts must match in both places.
        UpdateCountDownCalendar(strProvBkDat, "AUTO", "Photo.ProvBkDat", "", 0)
        UpdateCountDownCalendar(strBkCon, "AUTO", "Photo.BkCon", "", 0)
        UpdateCountDownCalendar(strProfDat, "AUTO", "Photo.ProfDat", "", 0)
        UpdateCountDownCalendar(strOrdDat, "AUTO", "Photo.OrdDat", "", 0)
        UpdateCountDownCalendar(strDelDat, "AUTO", "Photo.DelDat", "", 0)


        mMode = ""
        pnlToDoItem.Visible = True
        pnlToDoItem.BringToFront()
        pnlReports.Visible = False
        ' Re-reading from the database shows the stored row, confirms the dates parse back, and
        ' returns the panel to locked view mode.
        DisplayData()

    End Sub

    Private Sub chkConDat_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkConDat.CheckedChanged
        If chkConDat.Checked = True Then
            datConDat.Visible = True
        Else
            datConDat.Visible = False
        End If
    End Sub


    Private Sub chkProfDat_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkProfDat.CheckedChanged
        If chkProfDat.Checked = True Then
            datProfDat.Visible = True
        Else
            datProfDat.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Same show and hide rule as the other date checkboxes, here for the order date picker.
    ''' </summary>
    Private Sub chk_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkOrdDat.CheckedChanged
        If chkOrdDat.Checked = True Then
            datOrdDat.Visible = True
        Else
            datOrdDat.Visible = False
        End If
    End Sub


    Private Sub chkDelDat_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkDelDat.CheckedChanged
        If chkDelDat.Checked = True Then
            datDelDat.Visible = True
        Else
            datDelDat.Visible = False
        End If
    End Sub


    ''' <summary>
    ''' Opens the supplier form with the current supplier id in glSupID, and gFrmReturnTo pointing
    ''' at this form. gbReturnToMenu is set to False beforehand.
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
        ' This form is hidden rather than disposed, so its fields, including unsaved edits, keep
        ' their values while the other form is open.
        Me.Visible = False

    End Sub

    Private Sub btnCosts_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCosts.Click

        ' The costs form receives this form's category id through glCatID, and the same return
        ' settings as btnSuppliers_Click.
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
    ''' Reloads the supplier list each time it drops down, so suppliers added or renamed elsewhere
    ''' appear without reopening this form.
    ''' </summary>
    Private Sub cboSupplier_DropDown(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboSupplier.DropDown
        Dim strConnection As String
        Dim strSQL As String
        Dim oDA As OleDbDataAdapter
        Dim tblSup As DataTable

        strConnection = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" + gsDBFile + ";Jet OLEDB:Database Password=YOUR_DB_PASSWORD;"
        strSQL = "SELECT SupID, SupNam FROM Suppliers ORDER BY SupNam;"
        oDA = New OleDbDataAdapter(strSQL, strConnection)
        tblSup = New DataTable
        oDA.Fill(tblSup)
        ' Rebinding the data source resets the selection, so the current SupID is kept first and
        ' reselected afterwards. With no earlier choice, the list stays unselected.
        Dim oSupID As Object = cboSupplier.SelectedValue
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
    ''' Switches the entry panel into edit mode: inputs are unlocked and buttons inside the panel
    ''' are disabled, so the user leaves through Save or Cancel.
    ''' </summary>
    Private Sub btnUpdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUpdate.Click

        Dim ctrl As Control

        ' enable all controls so changes can be made
        For Each ctrl In pnlToDoItem.Controls
            If TypeOf ctrl Is TextBox Then
                ctrl.Enabled = True
            End If
            If TypeOf ctrl Is ComboBox Then
                ctrl.Enabled = True
            End If
            If TypeOf ctrl Is CheckBox Then
                ctrl.Enabled = True
            End If
            If TypeOf ctrl Is DateTimePicker Then
                ctrl.Enabled = True
            End If
            If TypeOf ctrl Is Button Then
                ctrl.Enabled = False
            End If
        Next

        ' Save and Cancel replace Update and Delete. This runs after the loop, so Save and Cancel
        ' end up enabled even if they sit inside the panel.
        btnUpdate.Visible = False
        btnSave.Visible = True
        btnSave.Enabled = True
        btnCancel.Visible = True
        btnCancel.Enabled = True
        btnDelete.Visible = False
        btnDelete.Enabled = False

    End Sub

    ''' <summary>
    ''' Discards edits by reloading the stored row, which also locks the panel again.
    ''' </summary>
    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        DisplayData()
    End Sub

    ''' <summary>
    ''' After confirmation, every Photo row is deleted, including a notes-only row, so saved notes
    ''' are lost as well. The six calendar entries are then cleared and the empty form is shown.
    ''' </summary>
    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click

        Dim strConnection As String
        Dim strSQL As String
        Dim oDC As New OleDbCommand
        Dim oCN As OleDbConnection

        If MessageBox.Show("Are you sure you wish to delete this entry?" + vbCrLf + "This cannot be undone.", "PrireVel Wedding Planner", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If

        ' open connection
        strConnection = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" + gsDBFile + ";Jet OLEDB:Database Password=YOUR_DB_PASSWORD;"
        oCN = New OleDbConnection(strConnection)

        ' delete any old data
        strSQL = "DELETE * FROM Photo"

        ' build SQL command
        oCN.Open()

        ' execute command 
        oDC = New OleDbCommand(strSQL, oCN)
        oDC.ExecuteNonQuery()

        ' close connection
        oCN.Close()

        ' remove dates from count down calendar
        UpdateCountDownCalendar("", "AUTO", "Photo.ConDat", "", 0)
        ' Passing "" under each key used by btnSave_Click clears the calendar entries for this
        ' booking's dates.
        UpdateCountDownCalendar("", "AUTO", "Photo.ProvBkDat", "", 0)
        UpdateCountDownCalendar("", "AUTO", "Photo.BkCon", "", 0)
        UpdateCountDownCalendar("", "AUTO", "Photo.ProfDat", "", 0)
        UpdateCountDownCalendar("", "AUTO", "Photo.OrdDat", "", 0)
        UpdateCountDownCalendar("", "AUTO", "Photo.DelDat", "", 0)

        ' With no Photo rows left, DisplayData takes its empty branch and blanks every field.
        DisplayData()

    End Sub


End Class
