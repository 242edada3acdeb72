Imports System.Data.OleDb
Imports System.IO

Partial Public Class frmHoneymoon
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Only the first joined row is read. The inner join leaves out Honeymoon rows whose SupID
    ''' matches no supplier, such as a row that holds only notes, so the else branch reads the notes
    ''' again without the join.
    ''' </summary>
    Private Sub DisplayData()
        'displays data in the textboxes etc from the database.
        'if there is data for this to do item it is displayed, if there
        'is not data, then this is a new item, and the form is made ready 
        'to enter data instead.
        Dim DBCom As OleDbDataAdapter
        Dim DBConStr, SQL As String
        ' Every handler here builds this same connection string from TalleTroDecs.gsDBFile, so a
        ' change to the provider or path format must be made in each copy.
        DBConStr = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & TalleTroDecs.gsDBFile & ";Jet OLEDB:Database Password=YOUR_DB_PASSWORD;"
        'sql statement to get data from database for the honeymoon
        SQL = "SELECT Honeymoon.*, Suppliers.SupNam FROM Honeymoon" _
            & " INNER JOIN Suppliers ON Honeymoon.SupID = Suppliers.SupID;"
        ' The adapter opens and closes its own connection during Fill, so no connection object is
        ' kept here.
        DBCom = New OleDbDataAdapter(SQL, DBConStr)
        Dim DBData As New DataTable
        mMode = ""
        DBCom.Fill(DBData)
        If DBData.Rows.Count <> 0 Then
            ' If several Honeymoon rows join to suppliers, only the first returned is shown and
            ' the rest are ignored.
            Dim DBRow As DataRow = DBData.Rows(0)
            'if there is data, then display it in the boxes on the form.            
            cboSupplier.SelectedValue = DBRow("SupID")
            txtDest.Text = DBRow("Dest")
            ' A date column holding an empty string means no date was chosen: the check box is
            ' cleared and the picker hidden. Otherwise the text is converted to a date for the
            ' picker. For example, DepDat "" gives chkDepDat unchecked and datDepDat hidden. The
            ' same pattern repeats for every date column below.
            If DBRow("DepDat") = "" Then
                chkDepDat.Checked = False
                datDepDat.Visible = False
            Else
                chkDepDat.Checked = True
                datDepDat.Visible = True
                datDepDat.Value = DBRow("DepDat")
            End If
            If DBRow("RetDat") = "" Then
                chkRetDat.Checked = False
                datRetDat.Visible = False
            Else
                chkRetDat.Checked = True
                datRetDat.Visible = True
                datRetDat.Value = DBRow("RetDat")
            End If
            txtBkRef.Text = DBRow("BkRef")
            ' Visa is stored as a text flag; only "Y" ticks the box, and any other value, "N"
            ' included, leaves it unticked.
            If DBRow("Visa") = "Y" Then
                chkVisa.Checked = True
            Else
                chkVisa.Checked = False
            End If
            txtVisaDet.Text = DBRow("VisaDet")
            txtWhatVac.Text = DBRow("WhatVac")
            txtCurReq.Text = DBRow("CurReq")
            txtIns.Text = DBRow("Ins")
            txtInsPolNum.Text = DBRow("InsPolNum")
            txtOutFltNum.Text = DBRow("OutFltNum")
            txtInFltNum.Text = DBRow("InFltNum")
            txtOutAirline.Text = DBRow("OutAirline")
            txtInAirline.Text = DBRow("InAirline")
            txtOutAirport.Text = DBRow("OutAirport")
            txtInAirport.Text = DBRow("InAirport")
            txtOutTerm.Text = DBRow("OutTerm")
            txtInTerm.Text = DBRow("InTerm")
            ' Departure times are stored and shown as plain text, unlike the dates, which go
            ' through pickers.
            txtOutDepTim.Text = DBRow("OutDepTime")
            txtInDepTim.Text = DBRow("InDepTime")
            If DBRow("OutDepDat") = "" Then
                chkOutDepDat.Checked = False
                datOutDepDat.Visible = False
            Else
                chkOutDepDat.Checked = True
                datOutDepDat.Visible = True
                datOutDepDat.Value = DBRow("OutDepDat")
            End If
            If DBRow("InDepDat") = "" Then
                chkInDepDat.Checked = False
                datInDepDat.Visible = False
            Else
                chkInDepDat.Checked = True
                datInDepDat.Visible = True
                datInDepDat.Value = DBRow("InDepDat")
            End If
            If DBRow("BkCon") = "" Then
                chkBkCon.Checked = False
                datBkCon.Visible = False
            Else
                chkBkCon.Checked = True
                datBkCon.Visible = True
                datBkCon.Value = DBRow("BkCon")
            End If
            If DBRow("OrdDat") = "" Then
                chkOrdDat.Checked = False
                datOrdDat.Visible = False
            Else
                chkOrdDat.Checked = True
                datOrdDat.Visible = True
                datOrdDat.Value = DBRow("OrdDat")
            End If
            If DBRow("VacDat") = "" Then
                chkVacDat.Checked = False
                datVacDat.Visible = False
            Else
                chkVacDat.Checked = True
                datVacDat.Visible = True
                datVacDat.Value = DBRow("VacDat")
            End If
            If DBRow("VacDat2") = "" Then
                chkVacDat2.Checked = False
                datVacDat2.Visible = False
            Else
                chkVacDat2.Checked = True
                datVacDat2.Visible = True
                datVacDat2.Value = DBRow("VacDat2")
            End If
            txtNotes.Text = DBRow("HoneyNotes")

        Else
            ' Both the Text and the SelectedIndex are cleared so the combo shows no supplier at
            ' all, not the first item of its bound list.
            cboSupplier.Text = ""
            cboSupplier.SelectedIndex = -1
            txtDest.Text = ""
            txtBkRef.Text = ""
            chkVisa.Checked = False
            txtVisaDet.Text = ""
            txtWhatVac.Text = ""
            txtCurReq.Text = ""
            txtIns.Text = ""
            txtInsPolNum.Text = ""
            txtOutFltNum.Text = ""
            txtInFltNum.Text = ""
            txtOutAirline.Text = ""
            txtInAirline.Text = ""
            txtOutAirport.Text = ""
            txtInAirport.Text = ""
            txtOutTerm.Text = ""
            txtInTerm.Text = ""
            txtOutDepTim.Text = ""
            txtInDepTim.Text = ""
            ' Every date check box is cleared and its picker hidden, matching the empty-string
            ' case of the loaded branch.
            chkDepDat.Checked = False
            datDepDat.Visible = False
            chkRetDat.Checked = False
            datRetDat.Visible = False
            chkOutDepDat.Checked = False
            datOutDepDat.Visible = False
            chkInDepDat.Checked = False
            datInDepDat.Visible = False
            chkBkCon.Checked = False
            datBkCon.Visible = False
            chkOrdDat.Checked = False
            datOrdDat.Visible = False
            chkVacDat.Checked = False
            datVacDat.Visible = False
            chkVacDat2.Checked = False
            datVacDat2.Visible = False
            txtNotes.Text = ""
            ' Notes saved on the Notes page before any supplier was chosen are in a row of their own.
            DBCom = New OleDbDataAdapter("SELECT HoneyNotes FROM Honeymoon", DBConStr)
            DBData = New DataTable
            DBCom.Fill(DBData)
            ' The first row found supplies the notes; with no rows the box stays empty.
            If DBData.Rows.Count <> 0 Then txtNotes.Text = DBData.Rows(0).Item("HoneyNotes")
        End If

        Dim ctrl As Control
        ' After display, only the buttons on the item panel stay usable. Text boxes, combos, check
        ' boxes and pickers are disabled until the update path enables them.
        For Each ctrl In pnlToDoItem.Controls  'loop thru panel controls
            If TypeOf ctrl Is TextBox Then ctrl.Enabled = False
            If TypeOf ctrl Is ComboBox Then ctrl.Enabled = False
            If TypeOf ctrl Is CheckBox Then ctrl.Enabled = False
            If TypeOf ctrl Is DateTimePicker Then ctrl.Enabled = False
            If TypeOf ctrl Is Button Then ctrl.Enabled = True
        Next
        ' Update and Delete are offered while Save and Cancel are hidden, which is the view state
        ' the form always returns to after DisplayData.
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
    ''' Shows the to-do list form at this form's position and size so the switch does not move the
    ''' window, then disposes this form. The same steps appear in btnMainMenu, btnMainMenu4 and
    ''' btnMainMenu5.
    ''' </summary>
    Private Sub btnMainMenu2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMainMenu2.Click
        'go back to main menu 1 form
        frmToDoList.Show()
        frmToDoList.Top = Me.Top
        frmToDoList.Left = Me.Left
        frmToDoList.Width = Me.Width
        frmToDoList.Height = Me.Height
        Me.Dispose()
    End Sub

    Private Sub btnBack_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBack.Click
        'go back to do item panel
        pnlToDoItem.Visible = True
        pnlToDoItem.BringToFront()
        pnlReports.Visible = False
    End Sub

    ''' <summary>
    ''' The header labels read the couple's names and wedding date from TalleTroDecs. An empty
    ''' wedding date blanks the date label instead of showing a days-left count.
    ''' </summary>
    Private Sub frmHoneymoon_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'on loading form - set labels up etc
        lblBrideGroom.Text = "Wedding of " & TalleTroDecs.gsBride & " and " & TalleTroDecs.gsGroom
        If TalleTroDecs.gsWeddingDate = "" Then
            lblWeddingDate.Text = ""
        Else
            lblWeddingDate.Text = "on " & TalleTroDecs.gsWeddingDate & " (" & TalleTroDecs.glDaysLeft & " days to go)"
        End If

        Dim DBCom As OleDbDataAdapter
        Dim DBConStr, DBSQL As String

        DBConStr = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & TalleTroDecs.gsDBFile & ";Jet OLEDB:Database Password=YOUR_DB_PASSWORD;"
        DBSQL = "SELECT SupID, SupNam FROM Suppliers ORDER BY SupNam;"
        ' The supplier list is ordered by name, and SupID is the bound value that DisplayData
        ' later selects.
        DBCom = New OleDbDataAdapter(DBSQL, DBConStr)

        Dim DBData As New DataTable
        DBCom.Fill(DBData)
        ' The combo must be bound, and its ValueMember set, before DisplayData runs, because
        ' DisplayData selects the stored supplier through SelectedValue.
        cboSupplier.DataSource = DBData
        cboSupplier.DisplayMember = "SupNam"
        cboSupplier.ValueMember = "SupID"
        ' Setting -1 asks for no supplier to be selected until DisplayData chooses the stored one.
        cboSupplier.SelectedValue = -1

        DisplayData()
 
        ' Only the form's direct children are recoloured. Controls inside the panels keep their
        ' own colours, apart from the panels themselves.
        Me.BackColor = Color.FromArgb(255, 240, 245)
        Dim ctrl As Control
        For Each ctrl In Me.Controls
            If TypeOf ctrl Is Label Then ctrl.BackColor = Color.FromArgb(255, 240, 245)
            If TypeOf ctrl Is Panel Then ctrl.BackColor = Color.FromArgb(255, 240, 245)
            If TypeOf ctrl Is Button Then ctrl.BackColor = Color.FromArgb(194, 194, 194)

        Next
        ' Repeats DisplayData's lock of the item panel inputs, leaving the button states
        ' DisplayData set untouched.
        For Each ctrl In pnlToDoItem.Controls  'loop thru panel controls
            If TypeOf ctrl Is TextBox Then ctrl.Enabled = False
            If TypeOf ctrl Is ComboBox Then ctrl.Enabled = False
            If TypeOf ctrl Is CheckBox Then ctrl.Enabled = False
            If TypeOf ctrl Is DateTimePicker Then ctrl.Enabled = False
        Next
    End Sub

    Private Sub frmHoneymoon_Shown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Shown
        'display panel on form load 'quicker than in designer!
        pnlToDoItem.Visible = True
        pnlToDoItem.BringToFront()
        pnlReports.Visible = True
    End Sub

    ''' <summary>
    ''' The same return to the to-do list as btnMainMenu2: copy position and size, then dispose this
    ''' form.
    ''' </summary>
    Private Sub btnMainMenu_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMainMenu.Click
        'go back to main menu 1 form
        frmToDoList.Show()
        frmToDoList.Top = Me.Top
        frmToDoList.Left = Me.Left
        frmToDoList.Width = Me.Width
        frmToDoList.Height = Me.Height
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' Brings the reports panel forward and hides the other three, so the help lookup falls through
    ''' to the reports topic.
    ''' </summary>
    Private Sub btnReports_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReports.Click
        'reports button
        pnlReports.Visible = True
        pnlReports.BringToFront()
        pnlToDoItem.Visible = False
        pnlAttach.Visible = False
        pnlNotes.Visible = False
    End Sub

    Private Sub btnBack3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBack3.Click
        'back to main display panel from notes panel
        mMode = ""
        pnlToDoItem.Visible = True
        pnlToDoItem.BringToFront()
        pnlNotes.Visible = False
        pnlReports.Visible = False
    End Sub

    ''' <summary>
    ''' The same return to the to-do list as the other main menu buttons.
    ''' </summary>
    Private Sub btnMainMenu4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMainMenu4.Click
        'main menu
        frmToDoList.Show()
        frmToDoList.Top = Me.Top
        frmToDoList.Left = Me.Left
        frmToDoList.Width = Me.Width
        frmToDoList.Height = Me.Height
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' The UPDATE has no WHERE clause, so the notes are written into every Honeymoon row. When it
    ''' changes zero rows because the table is empty, the same command and its parameter are reused
    ''' as an INSERT. That creates a row holding only notes, which DisplayData's else branch reads
    ''' back.
    ''' </summary>
    Private Sub btnSaveNotes_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSaveNotes.Click
        'save the text that the user has entered into the notes box
        Dim DBCmd As New OleDbCommand
        Dim DBConn As OleDbConnection
        Dim DBSQLAlter As String

        DBConn = New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & TalleTroDecs.gsDBFile & ";Jet OLEDB:Database Password=YOUR_DB_PASSWORD;")
        DBSQLAlter = "UPDATE Honeymoon SET HoneyNotes = ?"

        DBConn.Open()
        DBCmd = New OleDbCommand(DBSQLAlter, DBConn)
        ' OleDb binds "?" parameters by position, not by name. LongVarWChar carries text of any
        ' length into the notes column.
        DBCmd.Parameters.Add("?", OleDbType.LongVarWChar).Value = txtNotes.Text
        If DBCmd.ExecuteNonQuery() = 0 Then
            DBCmd.CommandText = "INSERT INTO Honeymoon (HoneyNotes) VALUES (?)"
            DBCmd.ExecuteNonQuery()
        End If
        DBConn.Close()
        MessageBox.Show("Data saved successfully", "PrireVel Wedding Planner", MessageBoxButtons.OK, MessageBoxIcon.None)
    End Sub

    Private Sub btnNot_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNot.Click
        'notes button
        pnlNotes.Visible = True
        pnlNotes.BringToFront()
        pnlToDoItem.Visible = False
        pnlReports.Visible = False
        pnlAttach.Visible = False
    End Sub

    ''' <summary>
    ''' Clicking Save first stores the current text before the report is set up, and this also shows
    ''' the save message. The report file and an empty formula are placed in TalleTroDecs before the
    ''' preview form is created.
    ''' </summary>
    Private Sub btnPrintNotes_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrintNotes.Click
        'show printed notes on preview form
        btnSaveNotes.PerformClick()
        'print out notes.
        TalleTroDecs.gsReportFile = "nothoneymoon.rpt"
        TalleTroDecs.gsFormula = ""
        Dim frmPrevNot As New frmPreview
        frmPrevNot.Show()
    End Sub
    ''' <summary>
    ''' Loads the attachments filtered by the fixed CatID 6 into the grid, hiding the grid when
    ''' there are none. It then shows the files panel and empties the path and description boxes.
    ''' </summary>
    Private Sub btnAttFil_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAttFil.Click
        'attached files button       
        Dim DBCom As OleDbDataAdapter
        Dim DBConStr, DBSQL As String
        Dim DBData As DataTable
        'get todolist item code from this form - known as this is the honeymoon form                
        Dim list As Long
        list = 6
        'put data in the datagrid if there is some for this user / item
        DBConStr = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & TalleTroDecs.gsDBFile & ";Jet OLEDB:Database Password=YOUR_DB_PASSWORD;"
        DBSQL = "Select * from ToDoFiles WHERE CatID = " & list
        DBCom = New OleDbDataAdapter(DBSQL, DBConStr)
        DBData = New DataTable
        DBCom.Fill(DBData)
        If DBData.Rows.Count <> 0 Then
            grdDocs.Visible = True
            grdDocs.DataSource = DBData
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
        ' The boxes are cleared so that a path left from an earlier visit cannot be saved or
        ' deleted by mistake.
        txtFilePath.Text = ""
        txtDocDes.Text = ""
    End Sub

    ''' <summary>
    ''' The same return to the to-do list as the other main menu buttons.
    ''' </summary>
    Private Sub btnMainMenu5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMainMenu5.Click
        'to main menu 1 form
        frmToDoList.Show()
        frmToDoList.Top = Me.Top
        frmToDoList.Left = Me.Left
        frmToDoList.Width = Me.Width
        frmToDoList.Height = Me.Height
        Me.Dispose()
    End Sub

    Private Sub btnBack4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBack4.Click
        'back to main display panel from documents panel
        mMode = ""
        pnlToDoItem.Visible = True
        pnlToDoItem.BringToFront()
        pnlNotes.Visible = False
        pnlReports.Visible = False
        pnlAttach.Visible = False
    End Sub

    ''' <summary>
    ''' The dialog result is not checked, so the box takes whatever FileName holds after the dialog
    ''' closes.
    ''' </summary>
    Private Sub btnSelectFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSelectFile.Click
        'seelct file button - open dialog box
        OpenFileDialog1.ShowDialog()
        txtFilePath.Text = OpenFileDialog1.FileName

    End Sub

    ''' <summary>
    ''' Checks that a path is given, that the file exists and that a description is entered, in that
    ''' order, and stops at the first failure. It then replaces any row with the same mlCatID and
    ''' path, so attaching a path again updates its description instead of adding a duplicate.
    ''' </summary>
    Private Sub btnSaveDoc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSaveDoc.Click
        'save a document to the list
        'validation: check all necessary data is there
        If txtFilePath.Text = "" Then
            MessageBox.Show("Please select a file to attach.", "PrireVel Wedding Planner", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        If Not File.Exists(txtFilePath.Text) Then
            MessageBox.Show("The selected file to attach does not exist." & Chr(13) & Chr(10) & "Please select a valid file", "PrireVel Wedding Planner", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        If txtDocDes.Text = "" Then
            MessageBox.Show("Please enter a description of the file you are attaching.", "PrireVel Wedding Planner", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        'set up database connections
        Dim catid As Long
        Dim DBCmd As New OleDbCommand
        Dim DBConn As OleDbConnection
        Dim DBSQLAlter As String

        DBConn = New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & TalleTroDecs.gsDBFile & ";Jet OLEDB:Database Password=YOUR_DB_PASSWORD;")
        ' From here until the On Error Resume Next, any failure in the delete or insert jumps to
        ' SaveDocFailed, which closes the connection and reports Err.Description.
        On Error GoTo SaveDocFailed
        DBSQLAlter = "DELETE * FROM ToDoFiles WHERE CatID = " & mlCatID & " AND FilePath = ?"

        DBConn.Open()
        DBCmd = New OleDbCommand(DBSQLAlter, DBConn)
        DBCmd.Parameters.AddWithValue("?", txtFilePath.Text)
        DBCmd.ExecuteNonQuery()
        DBConn.Close()
        ' CatID is joined into the SQL text as a number, while the path and description go in as
        ' positional parameters in column order.
        DBSQLAlter = "INSERT INTO ToDoFiles (CatID, FilePath, DocDes) VALUES (" & mlCatID _
                     & ",?,?)"
        DBConn.Open()
        DBCmd = New OleDbCommand(DBSQLAlter, DBConn)
        DBCmd.Parameters.AddWithValue("?", txtFilePath.Text)
        DBCmd.Parameters.AddWithValue("?", txtDocDes.Text)
        DBCmd.ExecuteNonQuery()
        DBConn.Close()
        ' From here on, errors are skipped and execution continues with the next statement, so a
        ' failure while refreshing the grid does not reach SaveDocFailed.
        On Error Resume Next
        MessageBox.Show("Data saved successfully", "PrireVel Wedding Planner", MessageBoxButtons.OK, MessageBoxIcon.None)

        ' Clearing the columns before rebinding makes the grid rebuild them from the new table, so
        ' indices 0 to 3 refer to the fresh columns.
        grdDocs.Columns.Clear()
        Dim DBConStr, DBSQL As String
        Dim DBCom As OleDbDataAdapter
        Dim DBData As DataTable
        catid = mlCatID
        DBConStr = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & TalleTroDecs.gsDBFile & ";Jet OLEDB:Database Password=YOUR_DB_PASSWORD;"
        DBSQL = "Select * from ToDoFiles WHERE CatID = " & catid
        DBCom = New OleDbDataAdapter(DBSQL, DBConStr)
        DBData = New DataTable
        DBCom.Fill(DBData)
        If DBData.Rows.Count <> 0 Then
            grdDocs.Visible = True
            grdDocs.DataSource = DBData
            grdDocs.Columns(0).Visible = False
            grdDocs.Columns(1).Visible = False
            grdDocs.Columns(2).HeaderText = "File name"
            grdDocs.Columns(3).HeaderText = "Description"
            grdDocs.Font = New Font("Arial", 10)
        Else
            grdDocs.Visible = False
        End If
        ' Leaves before the error label so the success path does not run the failure handler.
        Exit Sub
SaveDocFailed:
        DBConn.Close()
        MessageBox.Show("The file could not be attached." & vbNewLine & Err.Description, "PrireVel Wedding Planner", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
    End Sub

    ''' <summary>
    ''' Needs a path in the box, which is usually filled by clicking a grid row, and a Yes
    ''' confirmation. It then deletes the rows matching mlCatID and that path, and reloads the grid
    ''' filtered by the fixed CatID 6.
    ''' </summary>
    Private Sub btnDeleteDoc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDeleteDoc.Click
        'delete document from the list
        'check that there is a file to delete
        If txtFilePath.Text = "" Then
            MessageBox.Show("Please select a file to delete.", "PrireVel Wedding Planner", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        If MessageBox.Show("Are you sure you wish to delete the selected file?", "PrireVel Wedding Planner", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If

        Dim DBCmd As New OleDbCommand
        Dim DBConn As OleDbConnection
        Dim DBSQLAlter As String
        DBConn = New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & TalleTroDecs.gsDBFile & ";Jet OLEDB:Database Password=YOUR_DB_PASSWORD;")

        DBSQLAlter = "DELETE * FROM ToDoFiles WHERE CatID = " & mlCatID & " AND FilePath = ?"

        DBConn.Open()
        DBCmd = New OleDbCommand(DBSQLAlter, DBConn)
        DBCmd.Parameters.AddWithValue("?", txtFilePath.Text)

        DBCmd.ExecuteNonQuery()
        DBConn.Close()

        ' The grid is rebuilt in the same way as in btnAttFil_Click, hiding it when no attachments
        ' remain.
        grdDocs.Columns.Clear()
        Dim DBConStr, DBSQL As String
        Dim DBCom As OleDbDataAdapter
        Dim DBData As DataTable
        Dim lrecno As Long

        lrecno = 6
        DBConStr = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & TalleTroDecs.gsDBFile & ";Jet OLEDB:Database Password=YOUR_DB_PASSWORD;"
        DBSQL = "Select * from ToDoFiles WHERE CatID = " & lrecno
        DBCom = New OleDbDataAdapter(DBSQL, DBConStr)
        DBData = New DataTable
        DBCom.Fill(DBData)
        If DBData.Rows.Count <> 0 Then
            grdDocs.Visible = True
            grdDocs.DataSource = DBData
            grdDocs.Columns(0).Visible = False
            grdDocs.Columns(1).Visible = False
            grdDocs.Columns(2).HeaderText = "File name"
            grdDocs.Columns(3).HeaderText = "Description"
            grdDocs.Font = New Font("Arial", 10)
        Else
            grdDocs.Visible = False
        End If
        ' The boxes are emptied so the deleted path cannot be deleted again or viewed.
        txtFilePath.Text = ""
        txtDocDes.Text = ""
    End Sub

    ''' <summary>
    ''' Whatever cell is clicked, the current row's path and description are copied into the boxes
    ''' that save, delete and view read from.
    ''' </summary>
    Private Sub grdDocs_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grdDocs.CellClick
        'set value of textbox from selection from datagridview
        txtFilePath.Text = grdDocs.CurrentRow.Cells(2).Value
        txtDocDes.Text = grdDocs.CurrentRow.Cells(3).Value
    End Sub

    Private Sub btnViewDoc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnViewDoc.Click
        'view the document selected.  launches whatever program is associated with that file extension.
        'for instance, a word document would open in word.
        If txtFilePath.Text = "" Then
            MessageBox.Show("Please select a file to view.", "PrireVel Wedding Planner", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        ' Existence is checked again here because a file saved earlier may have been moved or
        ' removed since it was attached.
        If Not File.Exists(txtFilePath.Text) Then
            MessageBox.Show("The selected file to view does not exist." & Chr(13) & Chr(10) & "Please select a valid file", "PrireVel Wedding Planner", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        ' Process.Start hands the path to the shell, which opens it with the program linked to its
        ' extension.
        Process.Start(txtFilePath.Text)
    End Sub

    ''' <summary>
    ''' The visible panels are tested in a fixed order: item, attachments, notes, reports. The first
    ''' visible one decides the topic, so if two are visible, the earlier one in that order wins. If
    ''' none is visible, no help is shown.
    ''' </summary>
    Private Sub picBoxHELP_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picBoxHELP.Click
        'set help file namespace
        HelpProvider1.HelpNamespace = TalleTroDecs.gsHelpFile
        If pnlToDoItem.Visible Then 'call topic for main display panel
            Help.ShowHelp(Me, HelpProvider1.HelpNamespace, HelpNavigator.Topic, "topic files\listinfo.htm")
        ElseIf pnlAttach.Visible Then 'call topic for attach files panel
            Help.ShowHelp(Me, HelpProvider1.HelpNamespace, HelpNavigator.Topic, "topic files\listfiles.htm")
        ElseIf pnlNotes.Visible Then 'call topic for notes panel
            Help.ShowHelp(Me, HelpProvider1.HelpNamespace, HelpNavigator.Topic, "topic files\listnotes.htm")
        ElseIf pnlReports.Visible Then 'call topic for reports panel
            Help.ShowHelp(Me, HelpProvider1.HelpNamespace, HelpNavigator.Topic, "topic files\listreps.htm")
        End If

    End Sub

    ''' <summary>
    ''' Each checked radio button sets its own report file, clears the formula and opens a new
    ''' preview form. If none is checked, nothing opens.
    ''' </summary>
    Private Sub btnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrint.Click
        'set report name and solicit criteria based on radio button selections
        If rad1.Checked Then
            TalleTroDecs.gsReportFile = "honeymoon.rpt"
            TalleTroDecs.gsFormula = ""
            Dim frmPrevHon As New frmPreview
            frmPrevHon.Show()
        End If
        If rad2.Checked Then
            TalleTroDecs.gsReportFile = "suphoneymoon.rpt"
            TalleTroDecs.gsFormula = ""
            Dim frmPrevHonSup As New frmPreview
            frmPrevHonSup.Show()
        End If
        If rad3.Checked Then
            TalleTroDecs.gsReportFile = "coshoneymoon.rpt"
            TalleTroDecs.gsFormula = ""
            Dim frmPrevHonCos As New frmPreview
            frmPrevHonCos.Show()
        End If

    End Sub

    ''' <summary>
    ''' Toggles the order date picker with its check box and, when showing it, places it 4 pixels
    ''' above its label's top. Setting the check box in DisplayData also raises this handler.
    ''' </summary>
    Private Sub chkCons_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkOrdDat.CheckedChanged
        If chkOrdDat.Checked = True Then
            datOrdDat.Visible = True
            datOrdDat.Top = lblOrdDat.Top - 4
        Else
            datOrdDat.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' The same toggle-and-align step for the first date picker in the VacDat pair, lined up with
    ''' lblVacDat.
    ''' </summary>
    Private Sub chkProv_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkVacDat.CheckedChanged
        If chkVacDat.Checked = True Then
            datVacDat.Visible = True
            datVacDat.Top = lblVacDat.Top - 4
        Else
            datVacDat.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' The same toggle-and-align step for the second date picker in the VacDat pair, lined up with
    ''' lblVacDat2.
    ''' </summary>
    Private Sub chkConf_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkVacDat2.CheckedChanged
        If chkVacDat2.Checked = True Then
            datVacDat2.Visible = True
            datVacDat2.Top = lblVacDat2.Top - 4
        Else
            datVacDat2.Visible = False
        End If
    End Sub

End Class
