Imports System.Data.OleDb

Public Class frmHair
    Public mMode As String

    Public mlCatID As Long

    ''' <summary>
    ''' Binds the supplier list, loads the saved record, sets colours, and leaves the inputs
    ''' read-only until Update is clicked.
    ''' </summary>
    Private Sub frmHair_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Set the Category number for the Hairdresser
        mlCatID = 18
        ' Set the label texts and colours
        Label1.Text = "Hairdresser"
        lblSupNam.Text = "Hairdresser"
        lblSupNam2.Text = "Hairdresser"
        Label3.Text = "Hairdresser Reports"
        lblBrideGroom.Text = "Wedding of " & TalleTroDecs.gsBride & " and " & TalleTroDecs.gsGroom
        If TalleTroDecs.gsWeddingDate = "" Then
            lblWeddingDate.Text = ""
        Else
            ' For example, with 30 for glDaysLeft this shows "on <wedding date> (30 days to go)".
            lblWeddingDate.Text = "on " & TalleTroDecs.gsWeddingDate & " (" & TalleTroDecs.glDaysLeft & " days to go)"
        End If

        Dim dadUserTypes As OleDb.OleDbDataAdapter
        Dim strConnString As String
        Dim strSQL As String
        Dim dtbIDs As DataTable

        ' Define where the connection to the database is
        strConnString = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & TalleTroDecs.gsDBFile & ";Jet OLEDB:Database Password=YOUR_DB_PASSWORD;"

        ' Select all the suppliers to put into the dropdown list
        strSQL = "SELECT SupID, SupNam FROM Suppliers ORDER BY SupNam;"

        ' Create new data objects
        dadUserTypes = New OleDb.OleDbDataAdapter(strSQL, strConnString)
        dtbIDs = New DataTable

        ' Put th records in the data table
        dadUserTypes.Fill(dtbIDs)

        ' Bind the database results to the dropdown listbox
        cboSupplier.DataSource = dtbIDs
        cboSupplier.DisplayMember = "SupNam"
        cboSupplier.ValueMember = "SupID"
        ' The selection is cleared first, so if there is no saved record the list shows no
        ' supplier.
        cboSupplier.SelectedValue = -1

        ' This must run after the list is bound, because it selects the saved supplier by matching
        ' SupID against the bound table.
        DisplayData()

        ' Define the background colour
        Me.BackColor = Color.FromArgb(255, 240, 245)

        Dim ctlThisControl As Control

        ' Only the direct children of the form are visited, which are the panels. Labels inside
        ' them pick up the panel colour as their ambient back colour.
        For Each ctlThisControl In Me.Controls
            'setting the backcolor for all my labels
            If TypeOf ctlThisControl Is System.Windows.Forms.Label Then
                ctlThisControl.BackColor = Color.FromArgb(255, 240, 245)
            End If
            'setting the backcolor for all my panels
            If TypeOf ctlThisControl Is System.Windows.Forms.Panel Then
                ctlThisControl.BackColor = Color.FromArgb(255, 240, 245)
            End If
            'setting the backcolor for all my buttons
            If TypeOf ctlThisControl Is System.Windows.Forms.Button Then
                ctlThisControl.BackColor = Color.FromArgb(194, 194, 194)
            End If
        Next
        'Disable all the text boxes, combo boxes, check boxes and date pickers
        For Each ctlThisControl In pnlToDoItem.Controls
            If TypeOf ctlThisControl Is System.Windows.Forms.TextBox Then
                ctlThisControl.Enabled = False
            End If
            If TypeOf ctlThisControl Is System.Windows.Forms.ComboBox Then
                ctlThisControl.Enabled = False
            End If
            If TypeOf ctlThisControl Is System.Windows.Forms.CheckBox Then
                ctlThisControl.Enabled = False
            End If
            If TypeOf ctlThisControl Is System.Windows.Forms.DateTimePicker Then
                ctlThisControl.Enabled = False
            End If

        Next


    End Sub

    ''' <summary>
    ''' End stops the whole program, not just this window. The question is asked only while the item
    ''' panel is showing; from other panels the program exits at once.
    ''' </summary>
    Private Sub frmHair_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        If pnlToDoItem.Visible = True Then
            If MessageBox.Show("Are you sure you wish to exit PrireVel Wedding Planner?" & vbNewLine & _
                   "Any unsaved work will be lost.", "PrireVel Wedding Planner", _
                   MessageBoxButtons.YesNo, MessageBoxIcon.Question) = _
                   Windows.Forms.DialogResult.No Then
                ' Cancelling the close keeps the form open with its unsaved edits.
                e.Cancel = True
            Else
                End
            End If
        Else
            End
        End If
    End Sub

    ''' <summary>
    ''' The Hair table is treated as holding a single record; only the first row is read. The inner
    ''' join drops a Hair row whose SupID has no match in Suppliers, and the form then shows as
    ''' empty but for its notes.
    ''' </summary>
    Private Sub DisplayData()
        ' This sub populates the fields on the form from the database
        Dim dadData As OleDb.OleDbDataAdapter
        Dim strConnString As String
        Dim strSQL As String
        Dim dtbData As DataTable

        ' Define whre the data file is
        strConnString = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & TalleTroDecs.gsDBFile & ";Jet OLEDB:Database Password=YOUR_DB_PASSWORD;"

        ' Set the SQL string to get the records
        strSQL = "SELECT Hair.*, Suppliers.SupNam " & _
        "FROM Hair INNER JOIN Suppliers ON Hair.SupID = Suppliers.SupID;"

        ' Create new data objects
        dadData = New OleDb.OleDbDataAdapter(strSQL, strConnString)
        dtbData = New DataTable
        mMode = ""

        ' Put the records into the data table
        dadData.Fill(dtbData)

        If dtbData.Rows.Count = 0 Then
            ' There are no existing records for the table
            cboSupplier.Text = ""
            ' With a DropDownList, setting Text alone does not clear the selection; SelectedIndex
            ' = -1 does.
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
            dtbData = New DataTable
            dadData = New OleDb.OleDbDataAdapter("SELECT HairNotes FROM Hair", strConnString)
            dadData.Fill(dtbData)
            If dtbData.Rows.Count = 0 Then
                txtNotes.Text = ""
            Else
                txtNotes.Text = dtbData.Rows(0)("HairNotes")
            End If

        Else
            ' Populate the text boxes with values from the database
            Dim drwFirstRow As DataRow = dtbData.Rows(0)
            cboSupplier.SelectedValue = drwFirstRow("SupID")
            txtPackage.Text = CStr(drwFirstRow("Package"))
            txtStyle.Text = CStr(drwFirstRow("Style"))
            txtBMHair.Text = CStr(drwFirstRow("BMHair"))
            txtMotBHair.Text = CStr(drwFirstRow("MotBHair"))
            txtMotGHair.Text = CStr(drwFirstRow("MotGHair"))
            txtOtherHair.Text = CStr(drwFirstRow("OtherHair"))
            ' Dates are stored as text, and an empty string means the date is not set. CDate reads
            ' the text back with the current culture, so the culture must match the one used when
            ' the date was saved.
            If drwFirstRow("ConDat") = "" Then
                chkConDat.Checked = False
                datConDat.Visible = False
            Else
                chkConDat.Checked = True
                datConDat.Visible = True
                datConDat.Value = CDate(drwFirstRow("ConDat"))
            End If
            If drwFirstRow("ProvBkDat") = "" Then
                chkProvBkDat.Checked = False
                datProvBkDat.Visible = False
            Else
                chkProvBkDat.Checked = True
                datProvBkDat.Visible = True
                datProvBkDat.Value = CDate(drwFirstRow("ProvBkDat"))
            End If
            If drwFirstRow("BkCon") = "" Then
                chkBkCon.Checked = False
                datBkCon.Visible = False
            Else
                chkBkCon.Checked = True
                datBkCon.Visible = True
                datBkCon.Value = CDate(drwFirstRow("BkCon"))
            End If
            If drwFirstRow("TrialDat") = "" Then
                chkTrialDat.Checked = False
                datTrialDat.Visible = False
            Else
                chkTrialDat.Checked = True
                datTrialDat.Visible = True
                datTrialDat.Value = CDate(drwFirstRow("TrialDat"))
            End If
            If drwFirstRow("TrialDat2") = "" Then
                chkTrialDat2.Checked = False
                datTrialDat2.Visible = False
            Else
                chkTrialDat2.Checked = True
                datTrialDat2.Visible = True
                datTrialDat2.Value = CDate(drwFirstRow("TrialDat2"))
            End If
            If drwFirstRow("TrialDat3") = "" Then
                chkTrialDat3.Checked = False
                datTrialDat3.Visible = False
            Else
                chkTrialDat3.Checked = True
                datTrialDat3.Visible = True
                datTrialDat3.Value = CDate(drwFirstRow("TrialDat3"))
            End If
            If drwFirstRow("TrialDat4") = "" Then
                chkTrialDat4.Checked = False
                datTrialDat4.Visible = False
            Else
                chkTrialDat4.Checked = True
                datTrialDat4.Visible = True
                datTrialDat4.Value = CDate(drwFirstRow("TrialDat4"))
            End If
            If drwFirstRow("TrialDat5") = "" Then
                chkTrialDat5.Checked = False
                datTrialDat5.Visible = False
            Else
                chkTrialDat5.Checked = True
                datTrialDat5.Visible = True
                datTrialDat5.Value = CDate(drwFirstRow("TrialDat5"))
            End If
            ' The appointment time is free text, limited to five characters by the text box, which
            ' is enough for a value like 14:30.
            txtAppTime.Text = CStr(drwFirstRow("AppTime"))
            txtAppLoc.Text = CStr(drwFirstRow("AppLoc"))
            txtNotes.Text = CStr(drwFirstRow("HairNotes"))
        End If

        'Disable all the input controls and enable the buttons
        For Each ctlThisControl As Control In pnlToDoItem.Controls
            If TypeOf ctlThisControl Is System.Windows.Forms.TextBox Then
                ctlThisControl.Enabled = False
            End If
            If TypeOf ctlThisControl Is System.Windows.Forms.ComboBox Then
                ctlThisControl.Enabled = False
            End If
            If TypeOf ctlThisControl Is System.Windows.Forms.CheckBox Then
                ctlThisControl.Enabled = False
            End If
            If TypeOf ctlThisControl Is System.Windows.Forms.DateTimePicker Then
                ctlThisControl.Enabled = False
            End If
            If TypeOf ctlThisControl Is System.Windows.Forms.Button Then
                ctlThisControl.Enabled = True
            End If
        Next
        ' The loop above enabled every button on the panel. These lines put back view mode,
        ' showing Update and Delete and hiding Save and Cancel, which is the reverse of
        ' btnUpdate_Click.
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
    ''' The to-do list takes this window's position and size so the switch looks like one window.
    ''' This form is then disposed rather than hidden, and btnMainMenu, btnMainMenu4 and
    ''' btnMainMenu5 do the same.
    ''' </summary>
    Private Sub btnMainMenu2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMainMenu2.Click
        ' Sub to return to the To Do List
        frmToDoList.Show()
        frmToDoList.Top = Me.Top
        frmToDoList.Left = Me.Left
        frmToDoList.Width = Me.Width
        frmToDoList.Height = Me.Height
        Me.Dispose()
    End Sub

    Private Sub btnBack_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBack.Click
        ' Sub to display the hairdresser to do list and hide the reports panel
        pnlToDoItem.Visible = True
        pnlToDoItem.BringToFront()
        pnlReports.Visible = False
    End Sub

    ''' <summary>
    ''' All four content panels share location (5, 90), so BringToFront decides which one is seen.
    ''' Panels left Visible stay hidden underneath.
    ''' </summary>
    Private Sub frmHair_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        pnlToDoItem.Visible = True
        pnlToDoItem.BringToFront()
        pnlReports.Visible = True
    End Sub

    Private Sub btnMainMenu_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMainMenu.Click
        ' sub to return to the to do list
        frmToDoList.Show()
        frmToDoList.Top = Me.Top
        frmToDoList.Left = Me.Left
        frmToDoList.Width = Me.Width
        frmToDoList.Height = Me.Height
        Me.Dispose()
    End Sub

    Private Sub btnReports_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReports.Click
        ' Sub to show the reports panel and hide the other panels
        pnlReports.Visible = True
        pnlReports.BringToFront()
        pnlToDoItem.Visible = False
        pnlAttach.Visible = False
        pnlNotes.Visible = False
    End Sub

    Private Sub btnBack3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBack3.Click
        ' Sub to bring the to do list to the front and hide the notes panel
        mMode = ""
        pnlToDoItem.Visible = True
        pnlToDoItem.BringToFront()
        pnlNotes.Visible = False
        pnlReports.Visible = False
    End Sub

    Private Sub btnMainMenu4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMainMenu4.Click
        ' Sub to return to the to do list from the notes
        frmToDoList.Show()
        frmToDoList.Top = Me.Top
        frmToDoList.Left = Me.Left
        frmToDoList.Width = Me.Width
        frmToDoList.Height = Me.Height
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' The UPDATE has no WHERE clause, so it sets the notes on every Hair row, which is the one
    ''' record. If no Hair row exists yet, nothing is updated and the success message still appears.
    ''' The main Save writes txtNotes as well.
    ''' </summary>
    Private Sub btnSaveNotes_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSaveNotes.Click
        ' Sub to save the notes 
        Dim strConnString As String
        Dim strSQL As String
        Dim conTalleTro As Object
        Dim cmdUpdate As New OleDbCommand

        strConnString = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & TalleTroDecs.gsDBFile & ";Jet OLEDB:Database Password=YOUR_DB_PASSWORD;"
        conTalleTro = New OleDbConnection(strConnString)

        ' Create the update sql statement
        strSQL = "UPDATE Hair " & _
                 "SET HairNotes = ?"

        ' Open the connection to the database
        conTalleTro.Open()

        ' Create the update command
        cmdUpdate = New OleDbCommand(strSQL, conTalleTro)
        ' Only the position of the placeholder counts here; the parameter name is ignored.
        cmdUpdate.Parameters.AddWithValue("@HairNotes", txtNotes.Text)
        If cmdUpdate.ExecuteNonQuery() = 0 Then
            cmdUpdate.CommandText = "INSERT INTO Hair (HairNotes) VALUES (?)"
            cmdUpdate.ExecuteNonQuery()
        End If
        conTalleTro.Close()

        ' Display confirmation that the data has been saved
        MessageBox.Show("Data saved successfully", "PrireVel Wedding Planner", MessageBoxButtons.OK, MessageBoxIcon.None)
    End Sub

    Private Sub btnNot_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNot.Click
        ' Sub to bring the notes panel to the front and hide the other panels
        pnlNotes.Visible = True
        pnlNotes.BringToFront()
        pnlToDoItem.Visible = False
        pnlReports.Visible = False
        pnlAttach.Visible = False
    End Sub

    ''' <summary>
    ''' The notes are saved first so the report reads the current text. PerformClick only acts when
    ''' the save button is visible and enabled, which holds while the notes panel is shown.
    ''' </summary>
    Private Sub btnPrintNotes_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrintNotes.Click
        ' Sub to set the report globals and show the preview report for the notes
        btnSaveNotes.PerformClick()
        ' The report name is passed through the shared global, which is set before the preview
        ' form is created.
        TalleTroDecs.gsReportFile = "nothair.rpt"
        gsFormula = ""
        Dim frmPrev As frmPreview = New frmPreview
        frmPrev.Show()
    End Sub

    Private Sub btnAttFil_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAttFil.Click
        ' Sub to display any attached documents into the data grid
        Dim dadData As OleDb.OleDbDataAdapter
        Dim strConnString As String
        Dim strSQL As String
        Dim dtbData As DataTable

        ' Define the database
        strConnString = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & TalleTroDecs.gsDBFile & ";Jet OLEDB:Database Password=YOUR_DB_PASSWORD;"

        ' Create a new dataadapter with the toDoFile records that have a catid of the current listing
        strSQL = "Select * from ToDoFiles WHERE CatID = " & mlCatID

        ' Add the records to a datatable
        dadData = New OleDb.OleDbDataAdapter(strSQL, strConnString)
        dtbData = New DataTable
        dadData.Fill(dtbData)

        ' When there are no attachments the grid is hidden instead of showing empty columns.
        If dtbData.Rows.Count <> 0 Then
            ' There are documents attahed to this listing, so show them on the grid, set the column names and visibility
            grdDocs.Visible = True
            grdDocs.DataSource = dtbData
            grdDocs.Columns(0).Visible = False
            grdDocs.Columns(1).Visible = False
            grdDocs.Columns(2).HeaderText = "File name"
            grdDocs.Columns(3).HeaderText = "Description"
            grdDocs.Font = New Font("Arial", 10)
        Else
            grdDocs.Visible = False
        End If

        ' Show the attached files panel and hide the others
        pnlAttach.Visible = True
        pnlAttach.BringToFront()
        pnlToDoItem.Visible = False
        pnlNotes.Visible = False
        pnlReports.Visible = False
        txtFilePath.Text = ""
        txtDocDes.Text = ""
    End Sub

    Private Sub btnMainMenu5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMainMenu5.Click
        ' Sub to return to the to do list
        frmToDoList.Show()
        frmToDoList.Top = Me.Top
        frmToDoList.Left = Me.Left
        frmToDoList.Width = Me.Width
        frmToDoList.Height = Me.Height
        Me.Dispose()
    End Sub

    Private Sub btnBack4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBack4.Click
        ' Sub to show the to do list and hide the other panels
        mMode = ""
        pnlToDoItem.Visible = True
        pnlToDoItem.BringToFront()
        pnlNotes.Visible = False
        pnlReports.Visible = False
        pnlAttach.Visible = False
    End Sub

    ''' <summary>
    ''' If the dialog is cancelled, FileName keeps its previous value, which at first is the
    ''' designer text "OpenFileDialog1". The File.Exists check in btnSaveDoc_Click rejects that
    ''' value.
    ''' </summary>
    Private Sub btnSelectFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSelectFile.Click
        OpenFileDialog1.ShowDialog()
        txtFilePath.Text = OpenFileDialog1.FileName
    End Sub

    ''' <summary>
    ''' Checks run in order: a path is given, the file exists, and a description is entered.
    ''' Deleting before inserting keeps one row per CatID and FilePath, so attaching the same path
    ''' again replaces its description.
    ''' </summary>
    Private Sub btnSaveDoc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSaveDoc.Click
        ' Sub to add the attached document into the database
        If txtFilePath.Text = "" Then
            MessageBox.Show("Please select a file to attach.", "PrireVel Wedding Planner", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        If Not System.IO.File.Exists(txtFilePath.Text) Then
            ' Check to see if the selected file exists
            MessageBox.Show("The selected file to attach does not exist." & vbNewLine & "Please select a valid file", "PrireVel Wedding Planner", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        If txtDocDes.Text = "" Then
            ' Check to see if a document description has been entered
            MessageBox.Show("Please enter a description of the file you are attaching.", "PrireVel Wedding Planner", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        Dim strConnString As String
        Dim strSQL As String
        Dim cmdDelelte, cmdInsert As OleDbCommand
        Dim conTalleTro As Object
        Dim cmdUpdate As New OleDbCommand

        ' Insert the file information in the database, only if it hasn't already been previously attached.
        ' If previously attached, delete from the database so the later update can write the updated info
        strConnString = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & TalleTroDecs.gsDBFile & ";Jet OLEDB:Database Password=YOUR_DB_PASSWORD;"
        conTalleTro = New OleDbConnection(strConnString)
        On Error GoTo SaveDocFailed
        ' FilePath is compared as exact text, so the same file reached through a different path
        ' counts as a new attachment.
        strSQL = "DELETE * FROM ToDoFiles WHERE CatID = " & mlCatID & " AND FilePath = ?"
        conTalleTro.Open()
        cmdUpdate = New OleDbCommand(strSQL, conTalleTro)
        cmdUpdate.Parameters.AddWithValue("@FilePath", txtFilePath.Text)
        cmdUpdate.ExecuteNonQuery()
        conTalleTro.Close()

        strSQL = "INSERT INTO ToDoFiles (CatID, FilePath, DocDes) VALUES (" & mlCatID & ", ?, ?)"
        cmdInsert = New OleDbCommand(strSQL, conTalleTro)
        conTalleTro.Open()
        cmdUpdate = New OleDbCommand(strSQL, conTalleTro)
        cmdUpdate.Parameters.AddWithValue("@FilePath", txtFilePath.Text)
        cmdUpdate.Parameters.AddWithValue("@DocDes", txtDocDes.Text)
        cmdUpdate.ExecuteNonQuery()
        conTalleTro.Close()
        On Error Resume Next

        ' Inform the user the data has been saved
        MessageBox.Show("Data saved successfully", "PrireVel Wedding Planner", MessageBoxButtons.OK, MessageBoxIcon.None)

        ' Update the data grid with any attached files
        Dim dadData As OleDb.OleDbDataAdapter
        ' This repeats the grid refresh in btnAttFil_Click; keep the column indexes the same in
        ' every copy. The path and description stay filled after saving, unlike after a delete.
        Dim strConnString1 As String
        Dim strSQL1 As String
        Dim dtbData As DataTable

        ' Clear the attached files grid
        grdDocs.Columns.Clear()

        ' Define the location of the database
        strConnString1 = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & TalleTroDecs.gsDBFile & ";Jet OLEDB:Database Password=YOUR_DB_PASSWORD;"

        ' Get all the records where the catID matches the one of this listing
        strSQL1 = "Select * from ToDoFiles WHERE CatID = " & mlCatID

        ' Add the records to a datatable
        dadData = New OleDb.OleDbDataAdapter(strSQL1, strConnString1)
        dtbData = New DataTable
        dadData.Fill(dtbData)

        If dtbData.Rows.Count <> 0 Then
            ' The database has one or more documents for this listing, so add then columns and titles
            grdDocs.Visible = True
            grdDocs.DataSource = dtbData
            grdDocs.Columns(0).Visible = False
            grdDocs.Columns(1).Visible = False
            grdDocs.Columns(2).HeaderText = "File name"
            grdDocs.Columns(3).HeaderText = "Description"
            grdDocs.Font = New Font("Arial", 10)
        Else
            grdDocs.Visible = False
        End If
        Exit Sub
SaveDocFailed:
        conTalleTro.Close()
        MessageBox.Show("The file could not be attached." & vbNewLine & Err.Description, "PrireVel Wedding Planner", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
    End Sub

    ''' <summary>
    ''' Only the database row is removed; the file on disk is left untouched.
    ''' </summary>
    Private Sub btnDeleteDoc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDeleteDoc.Click
        ' Sub to remove an attached file from the database
        If txtFilePath.Text = "" Then
            MessageBox.Show("Please select a file to delete.", "PrireVel Wedding Planner", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        If MessageBox.Show("Are you sure you wish to delete the selected file?", "PrireVel Wedding Planner", _
               MessageBoxButtons.YesNo, MessageBoxIcon.Question) = _
               Windows.Forms.DialogResult.No Then
            Exit Sub
        End If
        ' Delete the selected file from the database
        Dim strConnString As String
        Dim strSQL As String
        Dim conTalleTro As Object
        Dim cmdUpdate As New OleDbCommand

        strConnString = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & TalleTroDecs.gsDBFile & ";Jet OLEDB:Database Password=YOUR_DB_PASSWORD;"
        conTalleTro = New OleDbConnection(strConnString)
        strSQL = "DELETE * FROM ToDoFiles WHERE CatID = " & mlCatID & " AND FilePath = ?"
        conTalleTro.Open()
        cmdUpdate = New OleDbCommand(strSQL, conTalleTro)
        cmdUpdate.Parameters.AddWithValue("@FilePath", txtFilePath.Text)
        cmdUpdate.ExecuteNonQuery()
        conTalleTro.Close()

        ' Update the file information that appears in the data grid
        Dim dadData As OleDb.OleDbDataAdapter
        Dim strConnString1 As String
        Dim strSQL1 As String
        Dim dtbData As DataTable

        ' Clear the data grid
        grdDocs.Columns.Clear()

        ' Create the connection string
        strConnString1 = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & TalleTroDecs.gsDBFile & ";Jet OLEDB:Database Password=YOUR_DB_PASSWORD;"

        ' Get the records form the database
        strSQL1 = "Select * from ToDoFiles WHERE CatID = " & mlCatID

        ' Build a new dataadapter
        dadData = New OleDb.OleDbDataAdapter(strSQL1, strConnString1)
        dtbData = New DataTable

        ' Fill the datatable with the records
        dadData.Fill(dtbData)

        If dtbData.Rows.Count <> 0 Then
            ' There are attachments for this catrgory, so show them in the data grid
            grdDocs.Visible = True
            grdDocs.DataSource = dtbData
            grdDocs.Columns(0).Visible = False
            grdDocs.Columns(1).Visible = False
            grdDocs.Columns(2).HeaderText = "File name"
            grdDocs.Columns(3).HeaderText = "Description"
            grdDocs.Font = New Font("Arial", 10)
        Else
            grdDocs.Visible = False
        End If

        txtFilePath.Text = ""
        txtDocDes.Text = ""
    End Sub

    ''' <summary>
    ''' Columns 2 and 3 must be FilePath and DocDes in the SELECT * order. The grid headers set in
    ''' btnAttFil_Click rely on the same positions.
    ''' </summary>
    Private Sub grdDocs_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grdDocs.CellClick
        ' Sub to update the filepath and description when the cell is clicked
        txtFilePath.Text = grdDocs.CurrentRow.Cells(2).Value
        txtDocDes.Text = grdDocs.CurrentRow.Cells(3).Value
    End Sub

    ''' <summary>
    ''' Process.Start opens the file with the program that Windows associates with its type.
    ''' </summary>
    Private Sub btnViewDoc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnViewDoc.Click
        ' Sub to open the selected file in its native application
        If txtFilePath.Text = "" Then
            MessageBox.Show("Please select a file to view.", "PrireVel Wedding Planner", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        If Not System.IO.File.Exists(txtFilePath.Text) Then
            ' The file no longer exists, so alert the user
            MessageBox.Show("The selected file to view does not exist." & vbNewLine & "Please select a valid file", "PrireVel Wedding Planner", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        ' Open the file for the user
        System.Diagnostics.Process.Start(txtFilePath.Text)

    End Sub

    ''' <summary>
    ''' The help topic is picked from the first visible panel in this order. Panels can stay Visible
    ''' underneath the front one, so the to-do item topic wins whenever that panel is visible.
    ''' </summary>
    Private Sub picBoxHELP_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picBoxHELP.Click
        ' Sub to show the help
        Dim hlpNamespace As String

        HelpProvider1.HelpNamespace = TalleTroDecs.gsHelpFile
        hlpNamespace = HelpProvider1.HelpNamespace

        If pnlToDoItem.Visible = True Then
            Help.ShowHelp(Me, hlpNamespace, HelpNavigator.Topic, "topic files\listinfo.htm")
        ElseIf pnlAttach.Visible = True Then
            Help.ShowHelp(Me, hlpNamespace, HelpNavigator.Topic, "topic files\listfiles.htm")
        ElseIf pnlNotes.Visible = True Then
            Help.ShowHelp(Me, hlpNamespace, HelpNavigator.Topic, "topic files\listnotes.htm")
        ElseIf pnlReports.Visible = True Then
            Help.ShowHelp(Me, hlpNamespace, HelpNavigator.Topic, "topic files\listreps.htm")
        End If
    End Sub

    ''' <summary>
    ''' The radio buttons are exclusive and rad1 starts checked, so exactly one preview opens.
    ''' </summary>
    Private Sub btnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrint.Click
        ' Sub to show the selected report
        If rad1.Checked Then
            TalleTroDecs.gsReportFile = "hair.rpt"
            TalleTroDecs.gsFormula = ""
            Dim frmPrev As frmPreview = New frmPreview
            frmPrev.Show()
        End If
        If rad2.Checked Then
            TalleTroDecs.gsReportFile = "suphair.rpt"
            TalleTroDecs.gsFormula = ""
            Dim frmPrev As frmPreview = New frmPreview
            frmPrev.Show()
        End If
        If rad3.Checked Then
            TalleTroDecs.gsReportFile = "coshair.rpt"
            TalleTroDecs.gsFormula = ""
            Dim frmPrev As frmPreview = New frmPreview
            frmPrev.Show()
        End If

    End Sub

    ''' <summary>
    ''' The check box is the only flag for whether a date is set. The value of a hidden picker is
    ''' ignored on save.
    ''' </summary>
    Private Sub chkProv_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkProvBkDat.CheckedChanged
        ' Sub to show the provisional booking date if the check box is clicked
        If chkProvBkDat.Checked = True Then
            datProvBkDat.Visible = True
        Else
            datProvBkDat.Visible = False
        End If
    End Sub

    Private Sub chkConf_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkBkCon.CheckedChanged
        ' Sub to show the booking confirmed date if the check box is clicked
        If chkBkCon.Checked = True Then
            datBkCon.Visible = True
        Else
            datBkCon.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' The record is replaced, not edited: every Hair row is deleted and one new row is inserted.
    ''' The delete and the insert run in one transaction, so a failed insert leaves the old row.
    ''' </summary>
    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        If cboSupplier.SelectedValue = 0 Then
            MessageBox.Show("A supplier must be specified.", "PrireVel Wedding Planner", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            cboSupplier.Focus()
            Exit Sub
        End If
        ' Save data from the form into the database
        Dim strSQL As String
        Dim conTalleTro As Object
        Dim cmdUpdate As New OleDbCommand
        conTalleTro = New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & TalleTroDecs.gsDBFile & ";Jet OLEDB:Database Password=YOUR_DB_PASSWORD;")
        Dim strConDat, strProvDat As String
        Dim strBkCon As String
        Dim strTrial As String
        Dim strTrial2 As String
        Dim strTrial3 As String
        Dim strTrial4 As String
        Dim strTrial5 As String

        ' Get the value of the consultation date if the check box is checked
        If chkConDat.Checked = True Then
            ' The DateTime is formatted as the current culture's short date, which drops the time.
            strConDat = datConDat.Value.ToShortDateString()
        Else
            ' otherwise, reset the value
            strConDat = ""
        End If

        ' Get the value of the provisional booking date if the check box is checked
        If chkProvBkDat.Checked = True Then
            strProvDat = datProvBkDat.Value.ToShortDateString()
        Else
            ' otherwise, reset the value
            strProvDat = ""
        End If

        ' Get the value of the booking confirmed date if the check box is checked
        If chkBkCon.Checked = True Then
            strBkCon = datBkCon.Value.ToShortDateString()
        Else
            ' otherwise, reset the value
            strBkCon = ""
        End If

        ' Get the value of trial date 1 if the check box is checked
        If chkTrialDat.Checked = True Then
            strTrial = datTrialDat.Value.ToShortDateString()
        Else
            ' otherwise, reset the value
            strTrial = ""
        End If

        ' Get the value of trial date 2 if the check box is checked
        If chkTrialDat2.Checked = True Then
            strTrial2 = datTrialDat2.Value.ToShortDateString()
        Else
            ' otherwise, reset the value
            strTrial2 = ""
        End If

        ' Get the value of trial date 3 if the check box is checked
        If chkTrialDat3.Checked = True Then
            strTrial3 = datTrialDat3.Value.ToShortDateString()
        Else
            ' otherwise, reset the value
            strTrial3 = ""
        End If

        ' Get the value of trial date 4 if the check box is checked
        If chkTrialDat4.Checked = True Then
            strTrial4 = datTrialDat4.Value.ToShortDateString()
        Else
            ' otherwise, reset the value
            strTrial4 = ""
        End If

        ' Get the value of trial date 5 if the check box is checked
        If chkTrialDat5.Checked = True Then
            strTrial5 = datTrialDat5.Value.ToShortDateString()
        Else
            ' otherwise, reset the value
            strTrial5 = ""
        End If

        ' Delete the existing Hairdresser record from the Hair Table
        strSQL = ("DELETE * FROM Hair")
        conTalleTro.Open()
        Dim tx As OleDbTransaction = conTalleTro.BeginTransaction()
        Try
        cmdUpdate = New OleDbCommand(strSQL, conTalleTro, tx)
        cmdUpdate.ExecuteNonQuery()

        ' Append a new Hairdresser record into the Hair table
        strSQL = "INSERT INTO Hair (SupID, Package, Style, BMHair, MotBHair, MotGHair, OtherHair, " & _
        "ConDat, ProvBkDat, BkCon, TrialDat, TrialDat2, TrialDat3, TrialDat4, " & _
        "TrialDat5, HairNotes, AppTime, AppLoc) "
        ' Put in the values from the screen as well.
        strSQL = strSQL & ("VALUES (") & "?, ?, ?, ?, ?, ?, ?, " & _
                             "?, ?, ?, ?, ?, ?, ?, " & _
                             "?, ?, ?, ?)"
        cmdUpdate = New OleDbCommand(strSQL, conTalleTro, tx)
        ' OLE DB parameters are matched by position, not by name. These eighteen values must stay
        ' in the same order as the column list above.
        cmdUpdate.Parameters.AddWithValue("@SupID", cboSupplier.SelectedValue)
        cmdUpdate.Parameters.AddWithValue("@Package", txtPackage.Text)
        cmdUpdate.Parameters.AddWithValue("@Style", txtStyle.Text)
        cmdUpdate.Parameters.AddWithValue("@BMHair", txtBMHair.Text)
        cmdUpdate.Parameters.AddWithValue("@MotBHair", txtMotBHair.Text)
        cmdUpdate.Parameters.AddWithValue("@MotGHair", txtMotGHair.Text)
        cmdUpdate.Parameters.AddWithValue("@OtherHair", txtOtherHair.Text)
        cmdUpdate.Parameters.AddWithValue("@ConDat", strConDat)
        cmdUpdate.Parameters.AddWithValue("@ProvBkDat", strProvDat)
        cmdUpdate.Parameters.AddWithValue("@BkCon", strBkCon)
        cmdUpdate.Parameters.AddWithValue("@TrialDat", strTrial)
        cmdUpdate.Parameters.AddWithValue("@TrialDat2", strTrial2)
        cmdUpdate.Parameters.AddWithValue("@TrialDat3", strTrial3)
        cmdUpdate.Parameters.AddWithValue("@TrialDat4", strTrial4)
        cmdUpdate.Parameters.AddWithValue("@TrialDat5", strTrial5)
        cmdUpdate.Parameters.AddWithValue("@HairNotes", txtNotes.Text)
        cmdUpdate.Parameters.AddWithValue("@AppTime", txtAppTime.Text)
        cmdUpdate.Parameters.AddWithValue("@AppLoc", txtAppLoc.Text)
        cmdUpdate.ExecuteNonQuery()
        tx.Commit()
        Finally
        conTalleTro.Close()
        End Try

        ' Display confirmation that the data has been saved
        MessageBox.Show("Data saved successfully", "PrireVel Wedding Planner", MessageBoxButtons.OK, MessageBoxIcon.None)

        ' Add the calendar entries into the Count Down to Wedding Calendar
        UpdateCountDownCalendar(strConDat, "AUTO", "Hair.ConDat", "", 0)
        UpdateCountDownCalendar(strProvDat, "AUTO", "Hair.ProvBkDat", "", 0)
        UpdateCountDownCalendar(strBkCon, "AUTO", "Hair.BkCon", "", 0)
        UpdateCountDownCalendar(strTrial, "AUTO", "Hair.TrialDat", "", 0)
        UpdateCountDownCalendar(strTrial2, "AUTO", "Hair.TrialDat2", "", 0)
        UpdateCountDownCalendar(strTrial3, "AUTO", "Hair.TrialDat3", "", 0)
        UpdateCountDownCalendar(strTrial4, "AUTO", "Hair.TrialDat4", "", 0)
        UpdateCountDownCalendar(strTrial5, "AUTO", "Hair.TrialDat5", "", 0)

        mMode = ""

        ' Show the data on the screen
        pnlToDoItem.Visible = True
        pnlToDoItem.BringToFront()
        pnlReports.Visible = False

        ' Redisplay the data
        DisplayData()

    End Sub

    Private Sub chkConDat_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkConDat.CheckedChanged
        ' Sub to show the consultation date if the check box is clicked
        If chkConDat.Checked = True Then
            datConDat.Visible = True
        Else
            datConDat.Visible = False
        End If
    End Sub

    Private Sub chkTrialDat_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkTrialDat.CheckedChanged
        ' Sub to show Trial Date 1 if the check box is clicked
        If chkTrialDat.Checked = True Then
            datTrialDat.Visible = True
        Else
            datTrialDat.Visible = False
        End If
    End Sub

    Private Sub chkTrialDat2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkTrialDat2.CheckedChanged
        ' Sub to show Trial Date 2 if the check box is clicked
        If chkTrialDat2.Checked = True Then
            datTrialDat2.Visible = True
        Else
            datTrialDat2.Visible = False
        End If
    End Sub

    Private Sub chkTrialDat3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkTrialDat3.CheckedChanged
        ' Sub to show Trial Date 3 if the check box is clicked
        If chkTrialDat3.Checked = True Then
            datTrialDat3.Visible = True
        Else
            datTrialDat3.Visible = False
        End If
    End Sub

    Private Sub chkTrialDat4_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkTrialDat4.CheckedChanged
        ' Sub to show Trial Date 4 if the check box is clicked
        If chkTrialDat4.Checked = True Then
            datTrialDat4.Visible = True
        Else
            datTrialDat4.Visible = False
        End If
    End Sub

    Private Sub chkTrialDat5_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkTrialDat5.CheckedChanged
        ' Sub to show Trial Date 5 if the check box is clicked
        If chkTrialDat5.Checked = True Then
            datTrialDat5.Visible = True
        Else
            datTrialDat5.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' The supplier id and the return form are set before the supplier page is shown. This form is
    ''' only hidden, so it can be shown again with its state intact.
    ''' </summary>
    Private Sub btnSuppliers_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSuppliers.Click
        ' Sub to prepare for the jump to the Supplier update page
        TalleTroDecs.glSupID = cboSupplier.SelectedValue
        TalleTroDecs.gbReturnToMenu = False
        TalleTroDecs.gFrmReturnTo = Me
        frmSuppliers.Show()
        frmSuppliers.Top = Me.Top
        frmSuppliers.Left = Me.Left
        frmSuppliers.Width = Me.Width
        frmSuppliers.Height = Me.Height
        Me.Visible = False
    End Sub

    ''' <summary>
    ''' Passes category 18 so the costs page works on the hairdresser entries. This form is hidden
    ''' rather than disposed so it can be returned to.
    ''' </summary>
    Private Sub btnCosts_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCosts.Click
        ' Sub to prepare for the jump to the costs page
        TalleTroDecs.glCatID = mlCatID
        TalleTroDecs.gbReturnToMenu = False
        TalleTroDecs.gFrmReturnTo = Me
        frmCosts.Show()
        frmCosts.Top = Me.Top
        frmCosts.Left = Me.Left
        frmCosts.Width = Me.Width
        frmCosts.Height = Me.Height
        Me.Visible = False
    End Sub

    ''' <summary>
    ''' The suppliers are reloaded each time the list opens, so suppliers added on the Suppliers
    ''' page appear without reopening this form.
    ''' </summary>
    Private Sub cboSupplier_DropDown(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboSupplier.DropDown
        ' Sub to populate the dropdown box with suppliers from the database
        Dim dadUserTypes As OleDb.OleDbDataAdapter
        Dim strConnString As String
        Dim strSQL As String
        Dim dtbIDs As DataTable
        Dim oSupID As Object = cboSupplier.SelectedValue

        ' Open the database
        strConnString = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & TalleTroDecs.gsDBFile & ";Jet OLEDB:Database Password=YOUR_DB_PASSWORD;"

        ' Create the SQL to select all the suppliers
        strSQL = "SELECT SupID, SupNam FROM Suppliers ORDER BY SupNam;"

        ' Put them in a data table
        dadUserTypes = New OleDb.OleDbDataAdapter(strSQL, strConnString)
        dtbIDs = New DataTable

        ' Fill the datatable with all the suppliers
        dadUserTypes.Fill(dtbIDs)

        ' Bind the database results to the dropdown listbox
        cboSupplier.DataSource = dtbIDs
        cboSupplier.DisplayMember = "SupNam"
        cboSupplier.ValueMember = "SupID"
        If oSupID Is Nothing Then
            cboSupplier.SelectedIndex = -1
        Else
            cboSupplier.SelectedValue = oSupID
        End If

    End Sub

    ''' <summary>
    ''' This switches to edit mode. Every button on the panel is disabled, including navigation, so
    ''' the user has to Save or Cancel. Cancel and Delete sit at almost the same place, so only one
    ''' of them is shown at a time.
    ''' </summary>
    Private Sub btnUpdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUpdate.Click
        'Enable all the input controls and disable the buttons
        For Each ctlThisControl As Control In pnlToDoItem.Controls
            If TypeOf ctlThisControl Is System.Windows.Forms.TextBox Then
                ctlThisControl.Enabled = True
            End If
            If TypeOf ctlThisControl Is System.Windows.Forms.ComboBox Then
                ctlThisControl.Enabled = True
            End If
            If TypeOf ctlThisControl Is System.Windows.Forms.CheckBox Then
                ctlThisControl.Enabled = True
            End If
            If TypeOf ctlThisControl Is System.Windows.Forms.DateTimePicker Then
                ctlThisControl.Enabled = True
            End If
            If TypeOf ctlThisControl Is System.Windows.Forms.Button Then
                ctlThisControl.Enabled = False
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
    ''' Reloading from the database drops any unsaved edits and returns to view mode.
    ''' </summary>
    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        ' If the cancel button is clicked, just redisplay the data
        DisplayData()
    End Sub

    ''' <summary>
    ''' This removes every Hair row, which is the one record, after the user confirms.
    ''' </summary>
    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        ' Sub that deletes the Hairdressers record from the Hair table
        ' Confirm deletion
        If MessageBox.Show("Are you sure you wish to delete this entry?" & vbNewLine & "This cannot be undone.", _
                  "PrireVel Wedding Planner", _
                  MessageBoxButtons.YesNo, MessageBoxIcon.Question) = _
                  Windows.Forms.DialogResult.No Then
            Exit Sub
        End If
        ' Deleting the existing Hairdressers record from the Hair Table
        Dim strSQL As String
        Dim conTalleTro As Object
        Dim cmdUpdate As New OleDbCommand
        conTalleTro = New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & TalleTroDecs.gsDBFile & ";Jet OLEDB:Database Password=YOUR_DB_PASSWORD;")
        strSQL = ("DELETE * FROM Hair")
        conTalleTro.Open()
        cmdUpdate = New OleDbCommand(strSQL, conTalleTro)
        cmdUpdate.ExecuteNonQuery()
        conTalleTro.Close()

        ' Update the calendar entries to synchronise with the database
        UpdateCountDownCalendar("", "AUTO", "Hair.ConDat", "", 0)
        UpdateCountDownCalendar("", "AUTO", "Hair.ProvBkDat", "", 0)
        UpdateCountDownCalendar("", "AUTO", "Hair.BkCon", "", 0)
        UpdateCountDownCalendar("", "AUTO", "Hair.TrialDat", "", 0)
        UpdateCountDownCalendar("", "AUTO", "Hair.TrialDat2", "", 0)
        UpdateCountDownCalendar("", "AUTO", "Hair.TrialDat3", "", 0)
        UpdateCountDownCalendar("", "AUTO", "Hair.TrialDat4", "", 0)
        UpdateCountDownCalendar("", "AUTO", "Hair.TrialDat5", "", 0)

        ' Redisplay the screen
        DisplayData()

    End Sub

End Class
