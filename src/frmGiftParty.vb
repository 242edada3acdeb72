' Keeps one record of gifts for members of the wedding party, with its supplier, gift names and
' counts, purchase and delivery details, notes, attached files and report printing. On load, the
' supplier list is filled and DisplayData reads the saved GiftParty row into read-only fields.
' btnUpdate_Click unlocks the fields. btnSave_Click replaces the table's contents in one
' transaction and calls DisplayData again, and btnCancel_Click and btnDelete_Click also end in
' DisplayData. Four panels share the form and are swapped by the navigation buttons. Global values
' link it to other forms: gsDBFile for the database, gsReportFile and gsFormula for frmPreview,
' and glSupID, glCatID and gFrmReturnTo for the supplier and cost forms.
Imports System.data.OleDB
Imports System.Runtime.InteropServices
Imports System.IO.File

Public Class frmGiftParty

    Public mMode As String
    Public mlCatID As Long

    ''' <summary>
    ''' Order matters here: mlCatID is set first, and the supplier combo is bound before DisplayData
    ''' runs, so the stored SupID can be matched to a list entry.
    ''' </summary>
    Private Sub frmGiftParty_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

        mlCatID = 23

        Label1.Text = "Gifts For Members of Wedding Party"
        lblSupNam.Text = "Gifts For Members of Wedding Party"
        lblSupNam2.Text = "Gifts For Members of Wedding Party"
        Label3.Text = "Gifts For Members of Wedding Party Reports"

        ' gsBride, gsGroom, gsWeddingDate and glDaysLeft are globals. The date line stays blank
        ' until a wedding date exists.
        lblBrideGroom.Text = "Wedding of " & gsBride & " and " & gsGroom
        If gsWeddingDate = "" Then
            lblWeddingDate.Text = ""
        Else
            ' For example, with glDaysLeft = 40 the label ends in "(40 days to go)".
            lblWeddingDate.Text = "on " & gsWeddingDate & " (" & glDaysLeft & " days to go)"
        End If

        'populate supplier combobox
        Dim oAdapt As OleDbDataAdapter
        Dim sbuild, sConnect As String
        Dim oTable As DataTable

        ' The same connection string is rebuilt from gsDBFile in every routine that touches the
        ' database.
        sConnect = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & gsDBFile & ";Jet OLEDB:Database Password=<database-password>;"
        sbuild = "SELECT SupID, SupNam FROM Suppliers ORDER BY SupNam;"
        oAdapt = New OleDbDataAdapter(sbuild, sConnect)
        oTable = New DataTable
        ' Fill opens the connection and closes it again, so nothing is left open here.
        oAdapt.Fill(oTable)
        cboSupplier.DataSource = oTable
        cboSupplier.DisplayMember = "SupNam"
        cboSupplier.ValueMember = "SupID"
        ' No supplier is chosen at this point; DisplayData, called next, selects the stored
        ' supplier when a saved row exists.
        cboSupplier.SelectedValue = -1

        DisplayData()

        'colour entire form
        Me.BackColor = System.Drawing.Color.FromArgb(255, 240, 245)
        ' Only direct children of the form are recoloured, because Me.Controls does not reach
        ' controls nested inside panels. Labels and panels take the form's background colour, and
        ' buttons turn grey.
        For Each ctl As Control In Me.Controls
            If TypeOf ctl Is Label Then
                ctl.BackColor = System.Drawing.Color.FromArgb(255, 240, 245)
            End If
            If TypeOf ctl Is Panel Then
                ctl.BackColor = System.Drawing.Color.FromArgb(255, 240, 245)
            End If
            If TypeOf ctl Is Button Then
                ctl.BackColor = System.Drawing.Color.FromArgb(194, 194, 194)
            End If
        Next
        ' Now specific details
        For Each ctl As Control In pnlToDoItem.Controls
            If TypeOf ctl Is TextBox Then
                ctl.Enabled = False
            End If
            If TypeOf ctl Is ComboBox Then
                ctl.Enabled = False
            End If
            If TypeOf ctl Is CheckBox Then
                ctl.Enabled = False
            End If
            If TypeOf ctl Is DateTimePicker Then
                ctl.Enabled = False
            End If
        Next

    End Sub

    ''' <summary>
    ''' The question is asked only while the details panel is showing, and No cancels the close. In
    ''' every other case End stops the whole application, not just this form.
    ''' </summary>
    Private Sub frmGiftParty_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' to prevent the accidental closing of programme
        Dim result As DialogResult

        If pnlToDoItem.Visible = True Then
            result = MessageBox.Show("Are you sure you wish to exit PrireVel Wedding Planner?" _
                                     & vbCrLf & "Any unsaved work will be lost.", "PrireVel Wedding Planner", _
                                     MessageBoxButtons.YesNo, MessageBoxIcon.Question)
            If result = Windows.Forms.DialogResult.No Then
                e.Cancel = True
                Exit Sub
            End If
        End If
        End

    End Sub

    ''' <summary>
    ''' Reloads the details panel from the database and puts the form into view mode: inputs
    ''' disabled, Update and Delete shown, Save and Cancel hidden. Load, Save, Cancel and Delete all
    ''' finish by calling it.
    ''' </summary>
    Private Sub DisplayData()

        Dim oAdapt As OleDbDataAdapter
        Dim oRow As DataRow
        Dim sQuery, sConnect As String
        Dim oTable As DataTable

        sConnect = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & gsDBFile & ";Jet OLEDB:Database Password=<database-password>;"
        ' The GiftParty table is treated as holding a single row: only Rows(0) is read, and Save
        ' deletes every row before inserting one. The INNER JOIN returns nothing when the stored
        ' SupID has no matching supplier, so the form then shows as empty but for its notes.
        sQuery = "SELECT GiftParty.*, Suppliers.SupNam FROM GiftParty" _
                    & " INNER JOIN Suppliers ON GiftParty.SupID = Suppliers.SupID;"
        oAdapt = New OleDbDataAdapter(sQuery, sConnect)
        oTable = New DataTable
        mMode = ""

        oAdapt.Fill(oTable)
        If oTable.Rows.Count <> 0 Then
            oRow = oTable.Rows(0)
            ' This relies on cboSupplier already being bound to the Suppliers table, as Load and
            ' the DropDown handler do. The stored SupID then picks the matching entry.
            cboSupplier.SelectedValue = oRow.Item("SupID")
            ' The gift counts come back as numbers and are turned into text by implicit conversion
            ' when assigned to Text.
            txtBMGiftNum.Text = oRow.Item("BMGiftNum")
            txtBestGiftNum.Text = oRow.Item("BestGiftNum")
            txtUshGiftNum.Text = oRow.Item("UshGiftNum")
            txtMotBGiftNum.Text = oRow.Item("MotBGiftNum")
            txtMotGGiftNum.Text = oRow.Item("MotGGiftNum")
            txtOtherGiftNum.Text = oRow.Item("OtherGiftNum")
            txtBMGiftNam.Text = oRow.Item("BMGiftNam")
            txtBestGiftNam.Text = oRow.Item("BestGiftNam")
            txtUshGiftNam.Text = oRow.Item("UshGiftNam")
            txtMotBGiftNam.Text = oRow.Item("MotBGiftNam")
            txtMotGGiftNam.Text = oRow.Item("MotGGiftNam")
            txtOtherGiftNam.Text = oRow.Item("OtherGiftNam")

            ' Dates are stored as text, and an empty string means no date. In that case the
            ' checkbox is cleared and the picker hidden; otherwise both are shown.
            If oRow.Item("PurDat") = "" Then
                chkPurDat.Checked = False
                datPurDat.Visible = False
            Else
                chkPurDat.Checked = True
                datPurDat.Visible = True
                ' CDate reads the text using the current culture, the same culture btnSave_Click
                ' used with ToShortDateString to write it.
                datPurDat.Value = CDate(oRow.Item("PurDat"))
            End If

            If oRow.Item("DelDat") = "" Then
                chkDelDat.Checked = False
                datDelDat.Visible = False
            Else
                chkDelDat.Checked = True
                datDelDat.Visible = True
                datDelDat.Value = CDate(oRow.Item("DelDat"))
            End If
            ' Text is set rather than SelectedIndex, so a stored value that is not in the list
            ' still shows.
            cboDelCol.Text = oRow.Item("DelCol")
            txtDelWho.Text = oRow.Item("DelWho")
            txtDelInfo.Text = oRow.Item("DelInfo")
            txtNotes.Text = oRow.Item("GiftPartyNotes")
        Else
            ' No joined row was found: every field is blanked, and only the notes are looked up
            ' separately below.
            cboSupplier.Text = ""
            cboSupplier.SelectedIndex = -1
            txtBMGiftNum.Text = ""
            txtBestGiftNum.Text = ""
            txtUshGiftNum.Text = ""
            txtMotBGiftNum.Text = ""
            txtMotGGiftNum.Text = ""
            txtOtherGiftNum.Text = ""
            txtBMGiftNam.Text = ""
            txtBestGiftNam.Text = ""
            txtUshGiftNam.Text = ""
            txtMotBGiftNam.Text = ""
            txtMotGGiftNam.Text = ""
            txtOtherGiftNam.Text = ""
            chkPurDat.Checked = False
            datPurDat.Visible = False
            chkDelDat.Checked = False
            datDelDat.Visible = False
            cboDelCol.SelectedIndex = -1
            txtDelWho.Text = ""
            txtDelInfo.Text = ""
            ' Notes saved before a supplier was chosen are in a row with no supplier.
            oTable = New DataTable
            ' This query has no join, so it also finds a row whose SupID is empty, such as one
            ' created by btnSaveNotes_Click.
            oAdapt = New OleDbDataAdapter("SELECT GiftPartyNotes FROM GiftParty", sConnect)
            oAdapt.Fill(oTable)
            If oTable.Rows.Count <> 0 Then
                txtNotes.Text = oTable.Rows(0)("GiftPartyNotes")
            Else
                txtNotes.Text = ""
            End If
        End If

        ' Inputs are locked, but every button on the panel is re-enabled, undoing what
        ' btnUpdate_Click did to them.
        For Each ctl As Control In pnlToDoItem.Controls
            If TypeOf ctl Is TextBox Then
                ctl.Enabled = False
            End If
            If TypeOf ctl Is ComboBox Then
                ctl.Enabled = False
            End If
            If TypeOf ctl Is CheckBox Then
                ctl.Enabled = False
            End If
            If TypeOf ctl Is DateTimePicker Then
                ctl.Enabled = False
            End If

            If TypeOf ctl Is Button Then
                ctl.Enabled = True
            End If
        Next

        ' The four edit buttons are set after the loop, so their final state does not depend on
        ' whether they sit in pnlToDoItem.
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
    ''' Shows the To Do List at this form's position and size, then disposes this form.
    ''' btnMainMenu_Click_1, btnMainMenu4_Click and btnMainMenu5_Click do the same.
    ''' </summary>
    Private Sub btnMainMenu2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMainMenu2.Click
        ' Return to To Do List
        frmToDoList.Show()
        frmToDoList.Top = Me.Top
        frmToDoList.Left = Me.Left
        frmToDoList.Width = Me.Width
        frmToDoList.Height = Me.Height
        Me.Dispose()

    End Sub

    ''' <summary>
    ''' Leaves the reports panel and returns to the details panel.
    ''' </summary>
    Private Sub btnBack_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBack.Click
        ' Back to To Do List Details

        pnlToDoItem.Visible = True
        pnlToDoItem.BringToFront()
        pnlReports.Visible = False

    End Sub

    ''' <summary>
    ''' pnlReports is left visible but sits behind pnlToDoItem after BringToFront. picBoxHELP_Click
    ''' tests pnlToDoItem first, so the details topic still wins.
    ''' </summary>
    Private Sub frmGiftParty_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        pnlToDoItem.Visible = True
        pnlToDoItem.BringToFront()
        pnlReports.Visible = True
    End Sub

    Private Sub btnMainMenu_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMainMenu.Click
        ' Return to To Do List
        frmToDoList.Show()
        frmToDoList.Top = Me.Top
        frmToDoList.Left = Me.Left
        frmToDoList.Width = Me.Width
        frmToDoList.Height = Me.Height
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' Brings the reports panel forward and hides the other three.
    ''' </summary>
    Private Sub btnReports_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReports.Click
        pnlReports.Visible = True
        pnlReports.BringToFront()
        pnlToDoItem.Visible = False
        pnlAttach.Visible = False
        pnlNotes.Visible = False
    End Sub

    ''' <summary>
    ''' Leaves the notes panel and returns to the details panel.
    ''' </summary>
    Private Sub btnBack3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBack3.Click
        mMode = ""
        pnlToDoItem.Visible = True
        pnlToDoItem.BringToFront()
        pnlNotes.Visible = False
        pnlReports.Visible = False
    End Sub

    Private Sub btnMainMenu4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMainMenu4.Click
        ' Return to To Do List
        frmToDoList.Show()
        frmToDoList.Top = Me.Top
        frmToDoList.Left = Me.Left
        frmToDoList.Width = Me.Width
        frmToDoList.Height = Me.Height
        Me.Dispose()

    End Sub

    ''' <summary>
    ''' Saves only the notes text, without the transaction or supplier check that btnSave_Click
    ''' uses.
    ''' </summary>
    Private Sub btnSaveNotes_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSaveNotes.Click
        Dim cmd As New OleDb.OleDbCommand
        Dim cn As Object
        Dim sql As String

        cn = New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & gsDBFile & ";Jet OLEDB:Database Password=<database-password>;")

        ' There is no WHERE clause, so this writes the notes into every GiftParty row. If the item
        ' has never been saved, the notes go into a new row.
        sql = "UPDATE GiftParty SET GiftPartyNotes = ?"
        cn.Open()

        cmd = New OleDb.OleDbCommand(sql, cn)
        ' OLE DB ignores parameter names: each "?" is filled in the order parameters are added.
        cmd.Parameters.AddWithValue("?", txtNotes.Text)
        ' ExecuteNonQuery returns the number of rows changed, so 0 means the table is empty.
        If cmd.ExecuteNonQuery() = 0 Then
            ' The same command is reused, so the parameter already added fills this statement's
            ' single "?".
            cmd.CommandText = "INSERT INTO GiftParty (GiftPartyNotes) VALUES (?)"
            cmd.ExecuteNonQuery()
        End If
        cn.Close()

        MessageBox.Show("Data saved successfully", "PrireVel Wedding Planner", MessageBoxButtons.OK, MessageBoxIcon.None)

    End Sub

    ''' <summary>
    ''' Brings the notes panel forward and hides the other three.
    ''' </summary>
    Private Sub btnNot_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNot.Click
        pnlNotes.Visible = True
        pnlNotes.BringToFront()
        pnlToDoItem.Visible = False
        pnlReports.Visible = False
        pnlAttach.Visible = False
    End Sub

    ''' <summary>
    ''' The notes are saved first, so the report reads the current text. The report globals are then
    ''' set before frmPreview is created and shown.
    ''' </summary>
    Private Sub btnPrintNotes_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrintNotes.Click
        ' PerformClick runs the full save handler, including its "saved" message box.
        btnSaveNotes.PerformClick()
        gsReportFile = "notgiftparty.rpt"
        gsFormula = ""
        Dim fNotes As New frmPreview
        fNotes.Show()
    End Sub

    ''' <summary>
    ''' Lists this category's attached files in grdDocs, hiding the grid when there are none. It
    ''' then shows the attachments panel with empty path and description boxes.
    ''' </summary>
    Private Sub btnAttFil_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAttFil.Click
        Dim oAdapt As OleDbDataAdapter
        Dim sbuild, sConnect As String
        sConnect = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & gsDBFile & ";Jet OLEDB:Database Password=<database-password>;"
        sbuild = "Select * from ToDoFiles WHERE CatID = " & mlCatID

        oAdapt = New OleDbDataAdapter(sbuild, sConnect)
        Dim oTable As New DataTable

        oAdapt.Fill(oTable)
        If oTable.Rows.Count <> 0 Then
            grdDocs.Visible = True
            grdDocs.DataSource = oTable
            ' Columns are addressed by position from SELECT *, so the table's column order decides
            ' which columns are hidden and which are labelled. grdDocs_CellClick reads positions 2
            ' and 3 the same way.
            grdDocs.Columns.Item(0).Visible = False
            grdDocs.Columns.Item(1).Visible = False
            grdDocs.Columns.Item(2).HeaderText = "File name"
            grdDocs.Columns.Item(3).HeaderText = "Description"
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

    Private Sub btnMainMenu5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMainMenu5.Click
        ' Return to To Do List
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
    ''' The chosen path lands in txtFilePath, which btnSaveDoc_Click checks for being empty and for
    ''' existing before storing it.
    ''' </summary>
    Private Sub btnSelectFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSelectFile.Click

        OpenFileDialog1.ShowDialog()
        txtFilePath.Text = OpenFileDialog1.FileName

    End Sub

    Private Sub btnSaveDoc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSaveDoc.Click

        Dim oDS As DataTable
        Dim sSQL, sConnect As String
        Dim oAdapt As OleDbDataAdapter
        Dim cn As Object

        If txtFilePath.Text = "" Then
            MessageBox.Show("Please select a file to attach.", "PrireVel Wedding Planner", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        If System.IO.File.Exists(txtFilePath.Text) = False Then
            MessageBox.Show("The selected file to attach does not exist." & vbCrLf & _
                            "Please select a valid file", "PrireVel Wedding Planner", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        If txtDocDes.Text = "" Then
            MessageBox.Show("Please enter a description of the file you are attaching.", "PrireVel Wedding Planner", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        Dim cmd As New OleDb.OleDbCommand()
        cn = New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & gsDBFile & ";Jet OLEDB:Database Password=<database-password>;")

        ' From here on, a failing database step jumps to the message at the end of this routine.
        On Error GoTo SaveDocFailed

        ' Delete file from database if it already exists
        sSQL = "DELETE * FROM ToDoFiles WHERE CatID = " & mlCatID & " AND FilePath = ?"
        ' The delete and the insert each open and close the same connection. They are separate
        ' statements, not one transaction.
        cn.Open()
        cmd = New OleDb.OleDbCommand(sSQL, cn)
        cmd.Parameters.AddWithValue("?", txtFilePath.Text)
        ' Deleting first keeps one row per path. For example, attaching the same file twice with a
        ' new description leaves a single row holding the new description.
        cmd.ExecuteNonQuery()
        cn.Close()

        ' Add file to database
        sSQL = "INSERT INTO ToDoFiles (CatID, FilePath, DocDes) VALUES (" _
               & mlCatID & ", ?, ?)"
        cn.Open()
        cmd = New OleDb.OleDbCommand(sSQL, cn)
        cmd.Parameters.AddWithValue("?", txtFilePath.Text)
        cmd.Parameters.AddWithValue("?", txtDocDes.Text)
        cmd.ExecuteNonQuery()
        cn.Close()
        ' From here on, errors during the grid refresh are passed over instead of jumping to
        ' SaveDocFailed.
        On Error Resume Next

        MessageBox.Show("Data saved successfully", "PrireVel Wedding Planner", MessageBoxButtons.OK, MessageBoxIcon.None)

        ' Clearing the columns makes the grid rebuild them from the new table, so the positional
        ' settings below apply again.
        grdDocs.Columns.Clear()

        sConnect = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & gsDBFile & ";Jet OLEDB:Database Password=<database-password>;"
        sSQL = "Select * from ToDoFiles WHERE CatID = " & mlCatID

        oAdapt = New OleDbDataAdapter(sSQL, sConnect)
        oDS = New DataTable

        oAdapt.Fill(oDS)
        If oDS.Rows.Count <> 0 Then
            grdDocs.Visible = True
            grdDocs.DataSource = oDS
            grdDocs.Columns.Item(0).Visible = False
            grdDocs.Columns.Item(1).Visible = False
            grdDocs.Columns.Item(2).HeaderText = "File name"
            grdDocs.Columns.Item(3).HeaderText = "Description"
            grdDocs.Font = New Font("Arial", 10)
        Else
            grdDocs.Visible = False
        End If

        ' This Exit Sub keeps the normal path out of the error block.
        Exit Sub
SaveDocFailed:
        ' The handler reaches here from either database step, and the connection may already be
        ' closed. Err.Description carries the provider's message.
        cn.Close()
        MessageBox.Show("The file could not be attached." & vbNewLine & Err.Description, "PrireVel Wedding Planner", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
    End Sub

    ''' <summary>
    ''' Needs a path, taken from a grid click or typed in, and a Yes answer. It then removes the
    ''' matching rows for this category, rebuilds the grid and clears both boxes.
    ''' </summary>
    Private Sub btnDeleteDoc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDeleteDoc.Click

        Dim oDS As DataTable
        Dim sSQL As String
        Dim sConnect As String
        Dim oAdapt As OleDbDataAdapter
        Dim cn As Object
        Dim result As DialogResult

        If txtFilePath.Text = "" Then
            MessageBox.Show("Please select a file to delete.", "PrireVel Wedding Planner", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        result = MessageBox.Show("Are you sure you wish to delete the selected file?", "PrireVel Wedding Planner", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
        If result = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If

        Dim cmd As New OleDb.OleDbCommand()
        cn = New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & gsDBFile & ";Jet OLEDB:Database Password=<database-password>;")

        ' Delete file from database
        sSQL = "DELETE * FROM ToDoFiles WHERE CatID = " & mlCatID & " AND FilePath = ?"
        cn.Open()
        cmd = New OleDb.OleDbCommand(sSQL, cn)
        cmd.Parameters.AddWithValue("?", txtFilePath.Text)
        cmd.ExecuteNonQuery()
        cn.Close()

        grdDocs.Columns.Clear()
        sConnect = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & gsDBFile & ";Jet OLEDB:Database Password=<database-password>;"
        sSQL = "Select * from ToDoFiles WHERE CatID = " & mlCatID

        oAdapt = New OleDbDataAdapter(sSQL, sConnect)
        oDS = New DataTable

        oAdapt.Fill(oDS)
        If oDS.Rows.Count <> 0 Then
            grdDocs.Visible = True
            grdDocs.DataSource = oDS
            grdDocs.Columns.Item(0).Visible = False
            grdDocs.Columns.Item(1).Visible = False
            grdDocs.Columns.Item(2).HeaderText = "File name"
            grdDocs.Columns.Item(3).HeaderText = "Description"
            grdDocs.Font = New Font("Arial", 10)
        Else
            grdDocs.Visible = False
        End If

        txtFilePath.Text = ""
        txtDocDes.Text = ""
    End Sub

    ''' <summary>
    ''' Copies the clicked row's path and description into the text boxes, which btnViewDoc_Click,
    ''' btnDeleteDoc_Click and btnSaveDoc_Click then act on.
    ''' </summary>
    Private Sub grdDocs_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grdDocs.CellClick
        txtFilePath.Text = grdDocs.CurrentRow.Cells(2).Value
        txtDocDes.Text = grdDocs.CurrentRow.Cells(3).Value
    End Sub

    ''' <summary>
    ''' After the same empty and existence checks as saving, Process.Start opens the file with the
    ''' application Windows associates with its type.
    ''' </summary>
    Private Sub btnViewDoc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnViewDoc.Click
        If txtFilePath.Text = "" Then
            MessageBox.Show("Please select a file to view.", "PrireVel Wedding Planner", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        If System.IO.File.Exists(txtFilePath.Text) = False Then
            MessageBox.Show("The selected file to view does not exist." & vbCrLf & _
                            "Please select a valid file", "PrireVel Wedding Planner", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        System.Diagnostics.Process.Start(txtFilePath.Text)

    End Sub

    ''' <summary>
    ''' The help topic follows the first visible panel in the order tested. If no panel is visible,
    ''' no help opens.
    ''' </summary>
    Private Sub picBoxHELP_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picBoxHELP.Click
        HelpProvider1.HelpNamespace = gsHelpFile
        'Show correct topic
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
    ''' Each checked option sets the report file read by frmPreview. The tests are independent, so
    ''' if no option is checked nothing opens.
    ''' </summary>
    Private Sub btnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrint.Click

        If rad1.Checked = True Then
            ' Display report
            gsReportFile = "giftparty.rpt"
            gsFormula = ""
            Dim reportForm As New frmPreview
            reportForm.Show()
        End If

        If rad2.Checked = True Then
            ' Display report
            gsReportFile = "supgiftparty.rpt"
            gsFormula = ""
            Dim reportForm As New frmPreview
            reportForm.Show()
        End If

        If rad3.Checked = True Then
            ' Display report
            gsReportFile = "cosgiftparty.rpt"
            gsFormula = ""
            Dim reportForm As New frmPreview
            reportForm.Show()
        End If

    End Sub

    ''' <summary>
    ''' Despite its name, this handles chkDelDat: the delivery date picker shows only while the box
    ''' is ticked.
    ''' </summary>
    Private Sub chkProv_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkDelDat.CheckedChanged

        If chkDelDat.Checked = True Then
            datDelDat.Visible = True
        Else
            datDelDat.Visible = False
        End If

    End Sub

    ''' <summary>
    ''' Saves the details panel as the table's only row, then refreshes the countdown entries and
    ''' returns to view mode.
    ''' </summary>
    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        ' With nothing selected, SelectedValue is Nothing, and in Visual Basic Nothing = 0 is
        ' True. So an empty choice is caught here as well as a SupID of 0.
        If cboSupplier.SelectedValue = 0 Then
            MessageBox.Show("A supplier must be specified.", "PrireVel Wedding Planner", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            cboSupplier.Focus()
            Exit Sub
        End If

        Dim cmd As New OleDb.OleDbCommand
        Dim cn As Object
        Dim sql As String
        Dim sPurDat, sDelDat As String

        cn = New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & gsDBFile & ";Jet OLEDB:Database Password=<database-password>;")

        If chkPurDat.Checked = True Then
            ' The date is kept as the culture's short date text, without the time. This is the same
            ' text that DisplayData later reads back with CDate.
            sPurDat = datPurDat.Value.ToShortDateString()
        Else
            ' An empty string means no date, which DisplayData reads back as an unticked box.
            sPurDat = ""
        End If
        If chkDelDat.Checked = True Then
            sDelDat = datDelDat.Value.ToShortDateString()
        Else
            sDelDat = ""
        End If
        sql = "DELETE * FROM GiftParty"
        cn.Open()
        ' Delete and insert commit together. If either throws, Finally closes the connection
        ' without committing, and the open transaction is rolled back, so the old row stays.
        Dim tx As OleDb.OleDbTransaction = cn.BeginTransaction()
        Try
        cmd = New OleDb.OleDbCommand(sql, cn, tx)
        cmd.ExecuteNonQuery()

        sql = "INSERT INTO GiftParty (SupID, BMGiftNam, BMGiftNum, BestGiftNam, BestGiftNum, UshGiftNam, UshGiftNum, " _
            & "MotBGiftNam, MotBGiftNum, MotGGiftNam, MotGGiftNum, OtherGiftNam, OtherGiftNum, PurDat, DelDat, DelCol, DelWho, DelInfo, GiftPartyNotes) "

        sql = sql & "VALUES (?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?)"

        cmd = New OleDb.OleDbCommand(sql, cn, tx)
        ' The 19 values must follow the column list order exactly, since the "?" placeholders are
        ' matched by position.
        cmd.Parameters.AddWithValue("?", cboSupplier.SelectedValue)
        cmd.Parameters.AddWithValue("?", txtBMGiftNam.Text)
        ' Val reads the leading number: "12 boxes" gives 12, while "" or "abc" gives 0.
        cmd.Parameters.AddWithValue("?", Val(txtBMGiftNum.Text))
        cmd.Parameters.AddWithValue("?", txtBestGiftNam.Text)
        cmd.Parameters.AddWithValue("?", Val(txtBestGiftNum.Text))
        cmd.Parameters.AddWithValue("?", txtUshGiftNam.Text)
        cmd.Parameters.AddWithValue("?", Val(txtUshGiftNum.Text))
        cmd.Parameters.AddWithValue("?", txtMotBGiftNam.Text)
        cmd.Parameters.AddWithValue("?", Val(txtMotBGiftNum.Text))
        cmd.Parameters.AddWithValue("?", txtMotGGiftNam.Text)
        cmd.Parameters.AddWithValue("?", Val(txtMotGGiftNum.Text))
        cmd.Parameters.AddWithValue("?", txtOtherGiftNam.Text)
        cmd.Parameters.AddWithValue("?", Val(txtOtherGiftNum.Text))
        cmd.Parameters.AddWithValue("?", sPurDat)
        cmd.Parameters.AddWithValue("?", sDelDat)
        cmd.Parameters.AddWithValue("?", cboDelCol.Text)
        cmd.Parameters.AddWithValue("?", txtDelWho.Text)
        cmd.Parameters.AddWithValue("?", txtDelInfo.Text)
        cmd.Parameters.AddWithValue("?", txtNotes.Text)
        cmd.ExecuteNonQuery()
        tx.Commit()
        Finally
        cn.Close()
        End Try

        ' With no Catch block, an exception during the save skips this message and everything
        ' after it.
        MessageBox.Show("Data saved successfully", "PrireVel Wedding Planner", MessageBoxButtons.OK, MessageBoxIcon.None)

        ' Each date is passed with a key naming its table and column. An unticked date passes "",
        ' as btnDelete_Click does for both keys.
        UpdateCountDownCalendar(sPurDat, "AUTO", "GiftParty.PurDat", "", 0)
        UpdateCountDownCalendar(sDelDat, "AUTO", "GiftParty.DelDat", "", 0)

        mMode = ""
        pnlToDoItem.Visible = True
        pnlToDoItem.BringToFront()
        pnlReports.Visible = False

        ' Reloading from the database confirms what was stored and puts the form back into view
        ' mode.
        DisplayData()

    End Sub

    ''' <summary>
    ''' Despite its name, this handles chkPurDat: the purchase date picker shows only while the box
    ''' is ticked.
    ''' </summary>
    Private Sub chkConDat_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkPurDat.CheckedChanged

        If chkPurDat.Checked = True Then
            datPurDat.Visible = True
        Else
            datPurDat.Visible = False
        End If

    End Sub

    ''' <summary>
    ''' Passes the current supplier through glSupID and this form through gFrmReturnTo. This form is
    ''' hidden rather than disposed, so its state is still there on return.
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
    ''' Same hand-off as btnSuppliers_Click, passing the category through glCatID instead of a
    ''' supplier.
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
    ''' Re-queries the suppliers each time the list opens, so suppliers added elsewhere appear, then
    ''' restores the previous choice.
    ''' </summary>
    Private Sub cboSupplier_DropDown(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboSupplier.DropDown
        'populate supplier combobox
        Dim oAdapt As OleDbDataAdapter
        Dim sbuild, sConnect As String
        Dim oTable As DataTable
        ' The value is captured first because assigning a new DataSource resets the selection.
        Dim oSupID As Object = cboSupplier.SelectedValue

        sConnect = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & gsDBFile & ";Jet OLEDB:Database Password=<database-password>;"
        sbuild = "SELECT SupID, SupNam FROM Suppliers ORDER BY SupNam;"
        oAdapt = New OleDbDataAdapter(sbuild, sConnect)
        oTable = New DataTable
        oAdapt.Fill(oTable)
        cboSupplier.DataSource = oTable
        cboSupplier.DisplayMember = "SupNam"
        cboSupplier.ValueMember = "SupID"
        If oSupID Is Nothing Then
            cboSupplier.SelectedIndex = -1
        Else
            cboSupplier.SelectedValue = oSupID
        End If
    End Sub

    ''' <summary>
    ''' Switches to edit mode by enabling the panel's inputs and disabling its buttons. Save and
    ''' Cancel are enabled after the loop, so the loop cannot leave them off.
    ''' </summary>
    Private Sub btnUpdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUpdate.Click

        For Each ctl As Control In pnlToDoItem.Controls
            If TypeOf ctl Is TextBox Then
                ctl.Enabled = True
            End If
            If TypeOf ctl Is ComboBox Then
                ctl.Enabled = True
            End If
            If TypeOf ctl Is CheckBox Then
                ctl.Enabled = True
            End If
            If TypeOf ctl Is DateTimePicker Then
                ctl.Enabled = True
            End If

            If TypeOf ctl Is Button Then
                ctl.Enabled = False
            End If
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
    ''' Edits are discarded by reloading the saved row, which also restores view mode.
    ''' </summary>
    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click

        DisplayData()

    End Sub

    ''' <summary>
    ''' After confirmation, removes every GiftParty row, notes included, without a transaction. It
    ''' then clears both countdown entries and shows the empty form.
    ''' </summary>
    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click

        Dim result As DialogResult

        result = MessageBox.Show("Are you sure you wish to delete this entry?" & vbCrLf & _
                                            "This cannot be undone.", "PrireVel Wedding Planner", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
        If result = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If

        Dim cmd As New OleDb.OleDbCommand
        Dim cn As Object
        Dim sql As String

        cn = New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & gsDBFile & ";Jet OLEDB:Database Password=<database-password>;")

        sql = "DELETE * FROM GiftParty"
        cn.Open()
        cmd = New OleDb.OleDbCommand(sql, cn)
        cmd.ExecuteNonQuery()
        cn.Close()

        ' Passing "" for both date keys matches what btnSave_Click sends for an unticked date.
        UpdateCountDownCalendar("", "AUTO", "GiftParty.PurDat", "", 0)
        UpdateCountDownCalendar("", "AUTO", "GiftParty.DelDat", "", 0)

        DisplayData()

    End Sub

End Class
