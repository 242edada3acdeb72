Public Class frmGiftList
    Public mMode As String
    Public mlCatID As Long
    ''' <summary>
    ''' The supplier combo is bound before DisplayData runs because DisplayData selects the saved
    ''' supplier by its SupID value.
    ''' </summary>
    Private Sub frmGiftList_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Purpose:  Initialise
        ' Inputs:   None
        ' Outputs:  None
        ' On error: Report and exit
        Dim sConString As String
        Dim sSQLstring As String
        Dim DadSup As OleDb.OleDbDataAdapter
        Dim datSup As DataTable

        ' Default the category ID
        mlCatID = 22

        ' Load the form header information
        Label1.Text = "Gift List"                'Form name
        lblSupNam.Text = "Gift List"             'Sub form name
        lblSupNam2.Text = "Gift List"            'Sub form name
        Label3.Text = "Gift List Reports"        'Reports sub form name
        lblBrideGroom.Text = "Wedding of " & _
          gsBride & " and " & gsGroom
        ' With no wedding date the second header line is left blank instead of showing an empty
        ' date and day count.
        If gsWeddingDate = "" Then
            lblWeddingDate.Text = ""
        Else
            lblWeddingDate.Text = "on " & gsWeddingDate & " (" & _
              glDaysLeft & " days to go)"
        End If

        ' Display the database file
        sConString = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & gsDBFile & ";Jet OLEDB:Database Password=YOUR_DB_PASSWORD;"

        ' Load the Supplier combo
        sSQLstring = "SELECT SupID, SupNam FROM Suppliers ORDER BY SupNam;"
        ' Create the dataadapter and datatable
        DadSup = New OleDb.OleDbDataAdapter(sSQLstring, sConString)
        datSup = New DataTable
        DadSup.Fill(datSup)
        cboSupplier.DataSource = datSup
        cboSupplier.DisplayMember = "SupNam"
        cboSupplier.ValueMember = "SupID"
        cboSupplier.SelectedValue = -1

        ' Display the data
        DisplayData()

        ' Set control backcolours
        Me.BackColor = Color.FromArgb(255, 240, 245)
        ' Only the form's direct children are visited, and here those are all panels. Labels and
        ' buttons inside the panels keep their designer colours.
        For Each ctl As Control In Controls
            If TypeOf ctl Is Label Then
                ctl.BackColor = Color.FromArgb(255, 240, 245)
            End If
            If TypeOf ctl Is Panel Then
                ctl.BackColor = Color.FromArgb(255, 240, 245)
            End If
            If TypeOf ctl Is Button Then
                ctl.BackColor = Color.FromArgb(194, 194, 194)
            End If
        Next ctl
        ' Data entry controls start locked; btnUpdate unlocks them and DisplayData locks them
        ' again.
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
    ''' Confirmation is asked only while the main gift list panel is visible. End then stops the
    ''' whole application, not just this form, whichever panel was showing.
    ''' </summary>
    Private Sub frmGiftList_FormClosing(ByVal sender As Object, _
      ByVal e As System.Windows.Forms.FormClosingEventArgs) _
      Handles MyBase.FormClosing
        ' Purpose:  Confirm the close, exit the form
        ' Inputs:   None
        ' Returns:  None
        ' On error: Report

        If pnlToDoItem.Visible Then
            If MessageBox.Show("Are you sure you wish to exit PrireVel Wedding Planner?" & vbCrLf & _
              "Any unsaved work will be lost.", "PrireVel Wedding Planner", _
              MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
                e.Cancel = True
                Exit Sub
            End If
        End If
        End
    End Sub
    Private Sub DisplayData()
        ' Purpose:  To display the current record
        ' Inputs:   None
        ' Outputs:  None
        ' On error: Report & return

        Dim sConString As String
        Dim sSQLstring As String
        Dim dadData As OleDb.OleDbDataAdapter
        Dim datData As DataTable
        Dim row As DataRow
        Dim ctl As Control

        ' Display the data
        ' ~~~~~~~~~~~~~~~~

        ' Display the database file
        sConString = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & gsDBFile & ";Jet OLEDB:Database Password=YOUR_DB_PASSWORD;"
        ' The INNER JOIN drops a GiftList row whose SupID matches no supplier, and the screen then
        ' shows as if no gift list were saved. Only the first row returned is read.
        sSQLstring = "SELECT GiftList.*, Suppliers.SupNam " & _
                     "FROM GiftList " & _
                     "INNER JOIN Suppliers ON GiftList.SupID = Suppliers.SupID;"
        dadData = New OleDb.OleDbDataAdapter(sSQLstring, sConString)
        datData = New DataTable

        ' Set mode
        mMode = ""

        ' Fill the data table
        dadData.Fill(datData)

        ' If no data to display, then set controls and exit
        If datData.Rows.Count = 0 Then
            ' No existing item
            cboSupplier.Text = ""
            ' The combo is a drop-down list, so clearing the selection index is what leaves no
            ' supplier chosen.
            cboSupplier.SelectedIndex = -1
            txtListRef.Text = ""
            chkMonVou.Checked = False
            chkConDat.Checked = False
            datConDat.Visible = False
            chkOrdDat.Checked = False
            datOrdDat.Visible = False
            chkAvailDat.Checked = False
            datAvailDat.Visible = False
            chkDelDat.Checked = False
            datDelDat.Visible = False
            ' Notes saved before a supplier was chosen are in a row with no supplier.
            datData = New DataTable
            dadData = New OleDb.OleDbDataAdapter("SELECT GiftListNotes FROM GiftList", sConString)
            dadData.Fill(datData)
            If datData.Rows.Count = 0 Then
                txtNotes.Text = ""
            Else
                txtNotes.Text = datData.Rows(0)("GiftListNotes")
            End If
        Else
            row = datData.Rows(0)
            cboSupplier.SelectedValue = row("SupID")
            ' The reads below expect text in every column, never null. btnSave writes Y or N for
            ' MonVou and an empty string for any unticked date.
            txtListRef.Text = CStr(row("ListRef"))
            If row("MonVou") = "Y" Then
                chkMonVou.Checked = True
            Else
                chkMonVou.Checked = False
            End If
            ' An empty string marks a date that was never set. A non-empty value is turned back
            ' into a date using the current culture, the same one btnSave used to write it.
            If row("ConDat") = "" Then
                chkConDat.Checked = False
                datConDat.Visible = False
            Else
                chkConDat.Checked = True
                datConDat.Visible = True
                datConDat.Value = row("ConDat")
            End If
            If row("OrdDat") = "" Then
                chkOrdDat.Checked = False
                datOrdDat.Visible = False
            Else
                chkOrdDat.Checked = True
                datOrdDat.Visible = True
                datOrdDat.Value = row("OrdDat")
            End If
            If row("AvailDat") = "" Then
                chkAvailDat.Checked = False
                datAvailDat.Visible = False
            Else
                chkAvailDat.Checked = True
                datAvailDat.Visible = True
                datAvailDat.Value = row("AvailDat")
            End If
            If row("AvailDat") = "" Then
                chkAvailDat.Checked = False
                datAvailDat.Visible = False
            Else
                chkAvailDat.Checked = True
                datAvailDat.Visible = True
                datAvailDat.Value = row("AvailDat")
            End If
            If row("DelDat") = "" Then
                chkDelDat.Checked = False
                datDelDat.Visible = False
            Else
                chkDelDat.Checked = True
                datDelDat.Visible = True
                datDelDat.Value = row("DelDat")
            End If
            txtNotes.Text = row("GiftListNotes")
        End If

        ' Set data control enabled false
        For Each ctl In pnlToDoItem.Controls
            If TypeOf ctl Is TextBox Then ctl.Enabled = False
            If TypeOf ctl Is ComboBox Then ctl.Enabled = False
            If TypeOf ctl Is CheckBox Then ctl.Enabled = False
            If TypeOf ctl Is DateTimePicker Then ctl.Enabled = False
            If TypeOf ctl Is Button Then ctl.Enabled = True
        Next ctl

        ' Set buttons
        btnUpdate.Visible = True
        ' Update and Delete sit over Save and Cancel at almost the same positions. Showing one
        ' pair and hiding the other decides which the user sees.
        btnUpdate.Enabled = True
        btnSave.Visible = False
        btnSave.Enabled = False
        btnCancel.Visible = False
        btnCancel.Enabled = False
        btnDelete.Visible = True
        btnDelete.Enabled = True

    End Sub
    ''' <summary>
    ''' The next screen takes this form's position and size so it appears in the same place. This
    ''' form is then disposed, not just hidden.
    ''' </summary>
    Private Sub btnMainMenu2_Click(ByVal sender As System.Object, _
            ByVal e As System.EventArgs) Handles btnMainMenu2.Click
        ' Purpose:  To return to main menu
        ' Inputs:   None
        ' Outputs:  None
        ' On error: Report and retur

        ' Go to main menu
        frmToDoList.Show()
        frmToDoList.Top = Me.Top
        frmToDoList.Left = Me.Left
        frmToDoList.Width = Me.Width
        frmToDoList.Height = Me.Height
        Me.Dispose()
    End Sub
    Private Sub btnBack_Click(ByVal sender As System.Object, _
      ByVal e As System.EventArgs) Handles btnBack.Click
        ' Purpose:   To return to the previous screen
        ' Inputs:   None
        ' Returns:  None
        ' On error: Report

        ' Return to previous screen
        pnlToDoItem.Visible = True
        pnlToDoItem.BringToFront()
        pnlReports.Visible = False
    End Sub
    Private Sub frmGiftList_Shown(ByVal sender As Object, _
      ByVal e As System.EventArgs) Handles Me.Shown
        ' Purpose:  Initialise
        ' Inputs:   None
        ' Outputs:  None
        ' On error: Report and exit

        ' Set the visible panel and bring to front
        pnlToDoItem.Visible = True
        pnlToDoItem.BringToFront()
        pnlReports.Visible = True

    End Sub
    Private Sub btnMainMenu_Click_1(ByVal sender As System.Object, _
            ByVal e As System.EventArgs) Handles btnMainMenu.Click
        ' Purpose:   To return to main menu
        ' Inputs:   None
        ' Outputs:  None
        ' On error: Report and return
        ' Go to main menu
        frmToDoList.Show()
        frmToDoList.Top = Me.Top
        frmToDoList.Left = Me.Left
        frmToDoList.Width = Me.Width
        frmToDoList.Height = Me.Height
        Me.Dispose()
    End Sub
    Private Sub btnReports_Click_1(ByVal sender As System.Object, _
            ByVal e As System.EventArgs) Handles btnReports.Click
        ' Purpose:   To show the reports
        ' Inputs:   None
        ' Outputs:  None
        ' On error: Report and return
        ' Show the reports
        pnlReports.Visible = True
        pnlReports.BringToFront()
        pnlToDoItem.Visible = False
        pnlAttach.Visible = False
        pnlNotes.Visible = False
    End Sub
    Private Sub btnBack3_Click(ByVal sender As System.Object, _
            ByVal e As System.EventArgs) Handles btnBack3.Click
        ' Purpose:   To return to the previous screen
        ' Inputs:   None
        ' Returns:  None
        ' On error: Report

        ' Return to new
        mMode = ""
        pnlToDoItem.Visible = True
        pnlToDoItem.BringToFront()
        pnlNotes.Visible = False
        pnlReports.Visible = False
    End Sub
    Private Sub btnMainMenu4_Click(ByVal sender As System.Object, _
            ByVal e As System.EventArgs) Handles btnMainMenu4.Click
        ' Purpose:  To return to main menu
        ' Inputs:   None
        ' Outputs:  None
        ' On error: Report and return

        ' Go to main menu
        frmToDoList.Show()
        frmToDoList.Top = Me.Top
        frmToDoList.Left = Me.Left
        frmToDoList.Width = Me.Width
        frmToDoList.Height = Me.Height
        Me.Dispose()
    End Sub
    Private Sub btnSaveNotes_Click(ByVal sender As System.Object, _
            ByVal e As System.EventArgs) Handles btnSaveNotes.Click
        ' Purpose:  To save the data
        ' Inputs:   None
        ' Outputs:  None
        ' On error: Report and exit

        Dim CmdIns As OleDb.OleDbCommand
        Dim ConPub As Object
        Dim sSQLstring As String

        ' Create the command
        CmdIns = New OleDb.OleDbCommand

        ' Create the connection
        ConPub = New OleDb.OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & gsDBFile & ";Jet OLEDB:Database Password=YOUR_DB_PASSWORD;")

        ' Update the notes
        sSQLstring = "UPDATE GiftList SET GiftListNotes = ?"
        ' The UPDATE has no WHERE clause, so the notes go into every GiftList row, which btnSave
        ' keeps to one. With no row saved yet, a new one is added.
        ConPub.Open()
        CmdIns = New OleDb.OleDbCommand(sSQLstring, ConPub)
        CmdIns.Parameters.AddWithValue("@GiftListNotes", txtNotes.Text)
        If CmdIns.ExecuteNonQuery() = 0 Then
            CmdIns.CommandText = "INSERT INTO GiftList (GiftListNotes) VALUES (?)"
            CmdIns.ExecuteNonQuery()
        End If
        ConPub.Close()
        MessageBox.Show("Data saved successfully", "PrireVel Wedding Planner", _
               MessageBoxButtons.OK, MessageBoxIcon.None)
    End Sub
    Private Sub btnNot_Click(ByVal sender As System.Object, _
            ByVal e As System.EventArgs) Handles btnNot.Click
        ' Purpose:   To enter the notes
        ' Inputs:   None
        ' Returns:  None
        ' On error: Report

        ' Show the notes
        pnlNotes.Visible = True
        pnlNotes.BringToFront()
        pnlToDoItem.Visible = False
        pnlReports.Visible = False
        pnlAttach.Visible = False
    End Sub
    ''' <summary>
    ''' The notes are saved first so the report prints them as they are on screen; this also shows
    ''' the saved message. PerformClick raises Click only while the button is visible and enabled,
    ''' which holds while the notes panel shows. gsReportFile is set before the preview is created.
    ''' </summary>
    Private Sub btnPrintNotes_Click(ByVal sender As System.Object, _
            ByVal e As System.EventArgs) Handles btnPrintNotes.Click
        ' Purpose:  To print the data
        ' Inputs:   None
        ' Outputs:  None
        ' On error: Report and exit

        ' Save the comments
        ' ~~~~~~~~~~~~~~~~~
        btnSaveNotes.PerformClick()

        ' Print the report
        ' ~~~~~~~~~~~~~~~~
        gsReportFile = "notgiftlist.rpt"
        gsFormula = ""

        ' Show preview report form
        ' ~~~~~~~~~~~~~~~~~~~~~~~~
        ' Launch the blank preview form
        Dim frmPreview As New frmPreview
        frmPreview.Show()

    End Sub
    Private Sub btnAttFil_Click(ByVal sender As System.Object, _
            ByVal e As System.EventArgs) Handles btnAttFil.Click
        ' Purpose:   To enter the attached files
        ' Inputs:   None
        ' Returns:  None
        ' On error: Report

        Dim dadData As OleDb.OleDbDataAdapter
        Dim datData As DataTable
        Dim sConString As String
        Dim sSQLstring As String
        ' Create the data table

        sConString = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & gsDBFile & ";Jet OLEDB:Database Password=YOUR_DB_PASSWORD;"
        ' mlCatID is a Long, so the concatenated text is always plain digits.
        sSQLstring = "Select * from ToDoFiles" & " WHERE CatID = " & mlCatID
        dadData = New OleDb.OleDbDataAdapter(sSQLstring, sConString)
        datData = New DataTable

        ' Fill the data table
        dadData.Fill(datData)

        ' If data table is not empty
        If datData.Rows.Count <> 0 Then
            ' Records exist - show grid
            grdDocs.Visible = True
            ' Set header text
            grdDocs.DataSource = datData
            ' Columns are taken by position: the two leading columns are hidden, then come the
            ' file path and the description. grdDocs_CellClick reads the same positions 2 and 3.
            grdDocs.Columns(0).Visible = False
            grdDocs.Columns(1).Visible = False
            grdDocs.Columns(2).HeaderText = "File name"
            grdDocs.Columns(3).HeaderText = "Description"
            grdDocs.Font = New Font("Arial", 10)
        Else
            ' No records
            grdDocs.Visible = False
        End If

        ' Show attached files screen
        pnlAttach.Visible = True
        pnlAttach.BringToFront()
        pnlToDoItem.Visible = False
        pnlNotes.Visible = False
        pnlReports.Visible = False
        ' Clear text controls
        txtFilePath.Text = ""
        txtDocDes.Text = ""

    End Sub
    Private Sub btnMainMenu5_Click(ByVal sender As System.Object, _
           ByVal e As System.EventArgs) Handles btnMainMenu5.Click
        ' Purpose:   To return to the main form
        ' Inputs:   None
        ' Returns:  None
        ' On error: Report

        ' Show main form, and close this form
        frmToDoList.Show()
        frmToDoList.Top = Me.Top
        frmToDoList.Left = Me.Left
        frmToDoList.Width = Me.Width
        frmToDoList.Height = Me.Height
        Me.Dispose()
    End Sub
    Private Sub btnBack4_Click(ByVal sender As System.Object, _
      ByVal e As System.EventArgs) Handles btnBack4.Click
        ' Purpose:   To return to the previous screen
        ' Inputs:   None
        ' Returns:  None
        ' On error: Report

        ' Return to previous screen
        mMode = ""
        pnlToDoItem.Visible = True
        pnlToDoItem.BringToFront()
        pnlNotes.Visible = False
        pnlReports.Visible = False
        pnlAttach.Visible = False
    End Sub
    Private Sub btnSelectFile_Click(ByVal sender As System.Object, _
            ByVal e As System.EventArgs) Handles btnSelectFile.Click
        ' Purpose:   To select the file to attach
        ' Inputs:   None
        ' Returns:  None
        ' On error:  Report

        ' Show the open file dialogue
        ' ~~~~~~~~~~~~~~~~~~~~~~~~~~~
        If OpenFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            txtFilePath.Text = OpenFileDialog1.FileName
        End If

    End Sub
    Private Sub btnSaveDoc_Click(ByVal sender As System.Object, _
      ByVal e As System.EventArgs) Handles btnSaveDoc.Click
        ' Purpose:   To save and attach file
        ' Inputs:   None
        ' Returns:  None
        ' On error: Report

        Dim dadData As OleDb.OleDbDataAdapter
        Dim datData As DataTable
        Dim CmdIns As OleDb.OleDbCommand
        Dim ConPub As Object
        Dim sConString As String
        Dim sSQLstring As String

        ' Check for file
        If txtFilePath.Text = "" Then
            MessageBox.Show("Please select a file to attach.", "PrireVel Wedding Planner", _
                   MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        ' Check file exists
        If IO.File.Exists(txtFilePath.Text) = False Then
            MessageBox.Show("The selected file to attach does not exist." & vbCrLf & _
              "Please select a valid file", "PrireVel Wedding Planner", _
                   MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        ' Check for description
        If txtDocDes.Text = "" Then
            MessageBox.Show("Please enter a description of the file you are attaching.", "PrireVel Wedding Planner", _
                   MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        ' Create the command
        CmdIns = New OleDb.OleDbCommand

        ' Create the connection for the database
        ConPub = New OleDb.OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & gsDBFile & ";Jet OLEDB:Database Password=YOUR_DB_PASSWORD;")

        ' Delete any existing files with the same path
        On Error GoTo SaveDocFailed
        ' Removing any row with this category and path first keeps one row per file, so attaching
        ' the same file again replaces its description. From here on, a failing database step
        ' jumps to the message at the end of this routine.
        sSQLstring = "DELETE * FROM ToDoFiles WHERE CatID = " & mlCatID & _
          " AND FilePath = ?"
        ' Open the connection
        ConPub.Open()
        ' Create and execute the delete command
        CmdIns = New OleDb.OleDbCommand(sSQLstring, ConPub)
        CmdIns.Parameters.AddWithValue("@FilePath", txtFilePath.Text)
        CmdIns.ExecuteNonQuery()

        ' Close the connection to the database   
        ConPub.Close()

        ' Save the data
        sSQLstring = "INSERT INTO ToDoFiles (CatID, FilePath, DocDes) VALUES (" & _
          mlCatID & ", ?, ?)"
        ConPub.Open()
        CmdIns = New OleDb.OleDbCommand(sSQLstring, ConPub)
        CmdIns.Parameters.AddWithValue("@FilePath", txtFilePath.Text)
        CmdIns.Parameters.AddWithValue("@DocDes", txtDocDes.Text)
        CmdIns.ExecuteNonQuery()
        ConPub.Close()
        On Error Resume Next
        MessageBox.Show("Data saved successfully", "PrireVel Wedding Planner", _
               MessageBoxButtons.OK, MessageBoxIcon.None)

        ' Reload the doc grid
        grdDocs.Columns.Clear()

        sConString = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & gsDBFile & ";Jet OLEDB:Database Password=YOUR_DB_PASSWORD;"
        sSQLstring = "Select * from ToDoFiles" & " WHERE CatID = " & mlCatID
        dadData = New OleDb.OleDbDataAdapter(sSQLstring, sConString)
        datData = New DataTable

        ' Fill the data table
        dadData.Fill(datData)

        ' If data table is not empty
        If datData.Rows.Count <> 0 Then
            grdDocs.Visible = True
            ' Set header text
            grdDocs.DataSource = datData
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
        ConPub.Close()
        MessageBox.Show("The file could not be attached." & vbNewLine & Err.Description, "PrireVel Wedding Planner", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
    End Sub
    Private Sub btnDeleteDoc_Click(ByVal sender As System.Object, _
       ByVal e As System.EventArgs) Handles btnDeleteDoc.Click
        ' Purpose:   To delete the selected attachment
        ' Inputs:   None
        ' Returns:  None
        ' On error:  Report
        Dim dadData As OleDb.OleDbDataAdapter
        Dim datData As DataTable
        Dim CmdIns As OleDb.OleDbCommand
        Dim ConPub As Object
        Dim sConString As String
        Dim sSQLstring As String

        ' Check for file
        If txtFilePath.Text = "" Then
            MessageBox.Show("Please select a file to delete.", "PrireVel Wedding Planner", _
                   MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        ' Check if user wishes to delete
        If MessageBox.Show("Are you sure you wish to delete the selected file?", "PrireVel Wedding Planner", _
               MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If

        ' Create the command
        CmdIns = New OleDb.OleDbCommand

        ' Create the connection for the database
        ConPub = New OleDb.OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & gsDBFile & ";Jet OLEDB:Database Password=YOUR_DB_PASSWORD;")
        ' Delete the requested file
        sSQLstring = "DELETE * FROM ToDoFiles WHERE CatID = " & mlCatID & _
          " AND FilePath = ?"
        ' Open the connection
        ConPub.Open()
        ' Create and execute the delete command
        CmdIns = New OleDb.OleDbCommand(sSQLstring, ConPub)
        CmdIns.Parameters.AddWithValue("@FilePath", txtFilePath.Text)
        CmdIns.ExecuteNonQuery()
        ' Close the connection to the database   
        ConPub.Close()

        ' Reload the doc grid
        grdDocs.Columns.Clear()

        sConString = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & gsDBFile & ";Jet OLEDB:Database Password=YOUR_DB_PASSWORD;"
        sSQLstring = "Select * from ToDoFiles" & " WHERE CatID = " & mlCatID
        dadData = New OleDb.OleDbDataAdapter(sSQLstring, sConString)
        datData = New DataTable

        ' Fill the data table
        dadData.Fill(datData)

        ' If data table is not empty
        If datData.Rows.Count <> 0 Then
            grdDocs.Visible = True
            ' Set header text
            grdDocs.DataSource = datData
            grdDocs.Columns(0).Visible = False
            grdDocs.Columns(1).Visible = False
            grdDocs.Columns(2).HeaderText = "File name"
            grdDocs.Columns(3).HeaderText = "Description"
            grdDocs.Font = New Font("Arial", 10)
        Else
            grdDocs.Visible = False
        End If

        ' Clear text boxes
        txtFilePath.Text = ""
        txtDocDes.Text = ""

    End Sub
    ''' <summary>
    ''' Fills the path and description boxes from positions 2 and 3 of the current row. The delete
    ''' and view buttons act on whatever these boxes then hold.
    ''' </summary>
    Private Sub grdDocs_CellClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grdDocs.CellClick
        ' Purpose:   To update the data on selecting a document from the grid
        txtFilePath.Text = grdDocs.CurrentRow.Cells(2).Value
        txtDocDes.Text = grdDocs.CurrentRow.Cells(3).Value
    End Sub
    ''' <summary>
    ''' Opens the file with the program Windows associates with its type. The path is checked first
    ''' because only the path and description are stored for an attachment.
    ''' </summary>
    Private Sub btnViewDoc_Click(ByVal sender As System.Object, _
    ByVal e As System.EventArgs) Handles btnViewDoc.Click
        ' Purpose:   To view the selected file in windows viewer
        ' Inputs:   None
        ' Returns:  None
        ' On error:  Report

        ' Check for a selected folder
        If txtFilePath.Text = "" Then
            MessageBox.Show("Please select a file to view.", "PrireVel Wedding Planner", _
                   MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        If IO.File.Exists(txtFilePath.Text) = False Then
            MessageBox.Show("The selected file to view does not exist." & vbCrLf & _
              "Please select a valid file", "PrireVel Wedding Planner", _
                   MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        ' Open the selected file
        Process.Start(txtFilePath.Text)

    End Sub
    Private Sub picBoxHELP_Click(ByVal sender As System.Object, _
        ByVal e As System.EventArgs) Handles picBoxHELP.Click
        ' Purpose:  Display the help file
        ' Inputs:   None
        ' Outputs:  None
        ' On error: Report and return

        ' Set help file
        HelpProvider1.HelpNamespace = gsHelpFile

        ' Show required topic
        If pnlToDoItem.Visible = True Then
            ' Display to do form
            Help.ShowHelp(Me, HelpProvider1.HelpNamespace, HelpNavigator.Topic, _
                          "topic files\listinfo.htm")
            Exit Sub
        End If

        ' The first visible panel in this order picks the topic, so the order of these checks
        ' matters whenever more than one panel is visible.
        If pnlAttach.Visible = True Then
            ' Display location form
            Help.ShowHelp(Me, HelpProvider1.HelpNamespace, HelpNavigator.Topic, _
                          "topic files\listfiles.htm")
            Exit Sub
        End If

        If pnlNotes.Visible = True Then
            ' Display location form
            Help.ShowHelp(Me, HelpProvider1.HelpNamespace, HelpNavigator.Topic, _
                          "topic files\listnotes.htm")
            Exit Sub
        End If

        If pnlReports.Visible = True Then
            ' Display location form
            Help.ShowHelp(Me, HelpProvider1.HelpNamespace, HelpNavigator.Topic, _
                          "topic files\listreps.htm")
            Exit Sub
        End If
    End Sub
    ''' <summary>
    ''' The three radio buttons share one panel, so exactly one is checked and one preview opens.
    ''' rad1 starts checked. Each branch sets both globals before creating the preview.
    ''' </summary>
    Private Sub btnPrint_Click(ByVal sender As System.Object, _
            ByVal e As System.EventArgs) Handles btnPrint.Click
        ' Purpose:   To print the reports
        ' Inputs:   None
        ' Outputs:  None
        ' On error:  Report and return

        ' If the radio button is for details by category
        If rad1.Checked = True Then
            ' Report by category
            gsReportFile = "giftlist.rpt"
            gsFormula = ""

            ' Show preview report form
            ' Launch the blank preview form
            Dim frmPreview As New frmPreview
            frmPreview.Show()
        End If
        ' If the radio button is for details by category
        If rad2.Checked = True Then
            ' Report by category
            gsReportFile = "supgiftlist.rpt"
            ' Links each supplier row to the gift list by SupID for the supplier report.
            gsFormula = "{Suppliers.SupID} = {GiftList.SupID}"

            ' Show preview report form
            ' Launch the blank preview form
            Dim frmPreview As New frmPreview
            frmPreview.Show()
        End If
        ' If the radio button is for details by category
        If rad3.Checked = True Then
            ' Report by category
            gsReportFile = "cosgiftlist.rpt"
            gsFormula = ""

            ' Show preview report form
            ' Launch the blank preview form
            Dim frmPreview As New frmPreview
            frmPreview.Show()
        End If
    End Sub
    ''' <summary>
    ''' Handles chkOrdDat. Setting Checked from code, as DisplayData does, raises this too, which
    ''' keeps the picker's visibility in step with the box.
    ''' </summary>
    Private Sub chkProv_CheckedChanged(ByVal sender As System.Object, _
         ByVal e As System.EventArgs) Handles chkOrdDat.CheckedChanged
        ' Purpose:  Set data screen
        ' Inputs:   None
        ' Outputs:  None
        ' On error: Report and exit

        ' Set data controls
        If chkOrdDat.Checked = True Then
            datOrdDat.Visible = True
        Else
            datOrdDat.Visible = False
        End If
    End Sub
    ''' <summary>
    ''' Handles chkAvailDat, with the same behaviour when Checked is set from code.
    ''' </summary>
    Private Sub chkConf_CheckedChanged(ByVal sender As System.Object, _
         ByVal e As System.EventArgs) Handles chkAvailDat.CheckedChanged
        ' Purpose:  Set data screen
        ' Inputs:   None
        ' Outputs:  None
        ' On error: Report and exit

        ' Set data controls
        If chkAvailDat.Checked = True Then
            datAvailDat.Visible = True
        Else
            datAvailDat.Visible = False
        End If
    End Sub
    Private Sub btnSave_Click(ByVal sender As System.Object, _
          ByVal e As System.EventArgs) Handles btnSave.Click
        If cboSupplier.SelectedValue = 0 Then
            MessageBox.Show("A supplier must be specified.", "PrireVel Wedding Planner", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            cboSupplier.Focus()
            Exit Sub
        End If
        ' Purpose:  To save the data
        ' Inputs:   None
        ' Outputs:  None
        ' On error: Report and exit

        Dim CmdIns As OleDb.OleDbCommand
        Dim ConPub As Object
        Dim sSQLstring As String
        Dim sDelFLAG As String
        Dim sConDat As String
        Dim sOrdDat As String
        Dim sAvailDat As String
        Dim sDelDat As String

        ' Create the command
        CmdIns = New OleDb.OleDbCommand

        ' Create the connection
        ConPub = New OleDb.OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & gsDBFile & ";Jet OLEDB:Database Password=YOUR_DB_PASSWORD;")

        ' Prepare data
        If chkMonVou.Checked = True Then
            ' sDelFLAG carries the voucher choice as Y or N, which DisplayData compares against Y.
            sDelFLAG = "Y"
        Else
            sDelFLAG = "N"
        End If

        If chkConDat.Checked = True Then
            ' Only the date's short form is kept, without its time of day.
            sConDat = datConDat.Value.ToShortDateString()
        Else
            sConDat = ""
        End If
        If chkOrdDat.Checked = True Then
            sOrdDat = datOrdDat.Value.ToShortDateString()
        Else
            sOrdDat = ""
        End If
        If chkAvailDat.Checked = True Then
            sAvailDat = datAvailDat.Value.ToShortDateString()
        Else
            sAvailDat = ""
        End If
        If chkDelDat.Checked = True Then
            sDelDat = datDelDat.Value.ToShortDateString()
        Else
            sDelDat = ""
        End If

        ' Delete existing
        sSQLstring = "DELETE * FROM GiftList"
        ' Every GiftList row is removed before the insert, so the table holds at most the one row
        ' written here. DisplayData reads only that row, and the notes update writes to it.
        ConPub.Open()
        Dim tx As OleDb.OleDbTransaction = ConPub.BeginTransaction()
        Try
        CmdIns = New OleDb.OleDbCommand(sSQLstring, ConPub, tx)
        CmdIns.ExecuteNonQuery()

        ' Update the items to do table
        sSQLstring = "INSERT INTO GiftList (SupID, ListComp, MonVou, VouComp, ConDat, OrdDat, AvailDat, DelDat, GiftListNotes, ListRef) "
        ' The ? markers are matched by position, not by name. The parameters below must be added
        ' in the same order as the column list; the @ names are only labels.
        sSQLstring = sSQLstring & "VALUES (?, ?, ?, ?, ?, ?, ?, ?, ?, ?)"
        CmdIns = New OleDb.OleDbCommand(sSQLstring, ConPub, tx)
        CmdIns.Parameters.AddWithValue("@SupID", cboSupplier.SelectedValue)
        ' ListComp and VouComp are always written empty from this screen.
        CmdIns.Parameters.AddWithValue("@ListComp", "")
        CmdIns.Parameters.AddWithValue("@MonVou", sDelFLAG)
        CmdIns.Parameters.AddWithValue("@VouComp", "")
        CmdIns.Parameters.AddWithValue("@ConDat", sConDat)
        CmdIns.Parameters.AddWithValue("@OrdDat", sOrdDat)
        CmdIns.Parameters.AddWithValue("@AvailDat", sAvailDat)
        CmdIns.Parameters.AddWithValue("@DelDat", sDelDat)
        CmdIns.Parameters.AddWithValue("@GiftListNotes", txtNotes.Text)
        CmdIns.Parameters.AddWithValue("@ListRef", txtListRef.Text)
        CmdIns.ExecuteNonQuery()
        tx.Commit()
        Finally
        ConPub.Close()
        End Try
        MessageBox.Show("Data saved successfully", "PrireVel Wedding Planner", _
               MessageBoxButtons.OK, MessageBoxIcon.None)

        ' Update the countdown calendar
        UpdateCountDownCalendar(sConDat, "AUTO", "GiftList.ConDat", "", 0)
        ' Each date is passed with its table.column name. An unticked date passes an empty string,
        ' as btnDelete does for all four.
        UpdateCountDownCalendar(sOrdDat, "AUTO", "GiftList.OrdDat", "", 0)
        UpdateCountDownCalendar(sAvailDat, "AUTO", "GiftList.AvailDat", "", 0)
        UpdateCountDownCalendar(sDelDat, "AUTO", "GiftList.DelDat", "", 0)

        ' Set mode
        mMode = ""

        ' Set buttons
        pnlToDoItem.Visible = True
        pnlToDoItem.BringToFront()
        pnlReports.Visible = False
        ' Re-reads the saved row and locks the fields again, which also returns the buttons to
        ' Update and Delete.
        DisplayData()


    End Sub
    Private Sub chkConDat_CheckedChanged(ByVal sender As System.Object, _
         ByVal e As System.EventArgs) Handles chkConDat.CheckedChanged
        ' Purpose:  Set data screen
        ' Inputs:   None
        ' Outputs:  None
        ' On error: Report and exit

        ' Set data controls
        If chkConDat.Checked = True Then
            datConDat.Visible = True
        Else
            datConDat.Visible = False
        End If
    End Sub
    ''' <summary>
    ''' Lists every guest with no filter. Column 0 is GuestID, hidden but kept because the save uses
    ''' it as the key.
    ''' </summary>
    Private Sub btnSeatingPlan_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSeatingPlan.Click
        Dim dadGuests As OleDb.OleDbDataAdapter
        Dim datGuests As DataTable
        Dim sConString As String
        Dim sSQLstring As String
        ' Create the data table

        sConString = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & gsDBFile & ";Jet OLEDB:Database Password=YOUR_DB_PASSWORD;"
        sConString = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & gsDBFile & ";Jet OLEDB:Database Password=YOUR_DB_PASSWORD;"
        sSQLstring = "Select GuestID, GstNam, Head, Gift from Guests"
        dadGuests = New OleDb.OleDbDataAdapter(sSQLstring, sConString)
        datGuests = New DataTable
        dadGuests.Fill(datGuests)
        ' If data table is not empty
        If datGuests.Rows.Count <> 0 Then
            ' Set header text
            grdSeatingPlan.DataSource = datGuests
            grdSeatingPlan.Columns(0).HeaderText = "GuestID"
            grdSeatingPlan.Columns(1).HeaderText = "Name"
            grdSeatingPlan.Columns(2).HeaderText = "Head of family"
            grdSeatingPlan.Columns(3).HeaderText = "Gift given"
            grdSeatingPlan.Columns(1).Width = 100
            grdSeatingPlan.Columns(2).Width = 373
            grdSeatingPlan.Columns(3).Width = 373
            grdSeatingPlan.Columns(0).ReadOnly = True
            grdSeatingPlan.Columns(1).ReadOnly = True
            grdSeatingPlan.Columns(2).ReadOnly = True
            ' Column 3 is the only one marked editable, but the grid-level ReadOnly set below
            ' overrides it until btnUpdateSeatingPlan clears it.
            grdSeatingPlan.Columns(3).ReadOnly = False
            grdSeatingPlan.Columns(0).Visible = False
            grdSeatingPlan.Font = New Font("Arial", 10)
        End If

        sConString = Nothing

        ' Show gifts received screen
        pnlSeatingPlan.Visible = True
        pnlSeatingPlan.BringToFront()
        pnlToDoItem.Visible = False
        ' The grid is locked each time the panel opens, so gifts can be edited only after Update.
        grdSeatingPlan.ReadOnly = True
    End Sub
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Purpose:   To return to the previous screen
        ' Inputs:   None
        ' Returns:  None
        ' On error: Report

        ' Return to previous screen
        mMode = ""
        pnlToDoItem.Visible = True
        pnlSeatingPlan.Visible = False

    End Sub
    Private Sub btnMainMenu7_Click(ByVal sender As System.Object, _
    ByVal e As System.EventArgs) Handles btnMainMenu7.Click
        ' Purpose:   To return to the main form
        ' Inputs:   None
        ' Returns:  None
        ' On error: Report

        ' Show main form, and close this form
        frmToDoList.Show()
        frmToDoList.Top = Me.Top
        frmToDoList.Left = Me.Left
        frmToDoList.Width = Me.Width
        frmToDoList.Height = Me.Height
        Me.Dispose()
    End Sub
    Private Sub btnPrintGifts_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrintGifts.Click
        ' Purpose:   To print the gifts given report
        ' Inputs:   None
        ' Outputs:  None
        ' On error:  Report and return

        gsReportFile = "giftsrec.rpt"
        gsFormula = ""
        ' Show preview report form
        ' Launch the blank preview form
        Dim frmPreview As New frmPreview
        frmPreview.Show()

    End Sub
    Private Sub chkDelDat_CheckedChanged(ByVal sender As System.Object, _
     ByVal e As System.EventArgs) Handles chkDelDat.CheckedChanged
        ' Purpose:  Set data screen
        ' Inputs:   None
        ' Outputs:  None
        ' On error: Report and exit

        ' Set data controls
        If chkDelDat.Checked = True Then
            datDelDat.Visible = True
        Else
            datDelDat.Visible = False
        End If
    End Sub
    Private Sub btnSuppliers_Click(ByVal sender As System.Object, _
            ByVal e As System.EventArgs) Handles btnSuppliers.Click

        ' Purpose:   to show the supplier form
        ' Inputs:   None
        ' Outputs:  None

        ' Set the global values
        glSupID = cboSupplier.SelectedValue
        ' This form is hidden rather than disposed and kept in gFrmReturnTo, so the same instance
        ' still exists to be shown again.
        gbReturnToMenu = False
        gFrmReturnTo = Me

        ' Show the suppliers screen
        frmSuppliers.Show()
        frmSuppliers.Top = Me.Top
        frmSuppliers.Left = Me.Left
        frmSuppliers.Width = Me.Width
        frmSuppliers.Height = Me.Height
        Me.Visible = False


    End Sub
    Private Sub btnCosts_Click(ByVal sender As System.Object, _
            ByVal e As System.EventArgs) Handles btnCosts.Click

        ' Purpose:   to show the costs form
        ' Inputs:   None
        ' Outputs:  None

        ' Set the global values
        glCatID = mlCatID
        gbReturnToMenu = False
        gFrmReturnTo = Me

        ' Show the costs screen
        frmCosts.Show()
        frmCosts.Top = Me.Top
        frmCosts.Left = Me.Left
        frmCosts.Width = Me.Width
        frmCosts.Height = Me.Height
        Me.Visible = False
    End Sub
    ''' <summary>
    ''' The list is re-read each time it drops down, so suppliers added on the Suppliers screen
    ''' appear without reopening this form.
    ''' </summary>
    Private Sub cboSupplier_DropDown(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboSupplier.DropDown
        ' Purpose:  Load the supplier combo
        ' Inputs:   None
        ' Outputs:  None
        ' On error: Report and exit

        Dim sConString As String
        Dim sSQLstring As String
        Dim DadSup As OleDb.OleDbDataAdapter
        Dim datSup As DataTable
        Dim oSupID As Object = cboSupplier.SelectedValue


        ' Load the Supplier combo
        sConString = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & gsDBFile & ";Jet OLEDB:Database Password=YOUR_DB_PASSWORD;"
        sSQLstring = "SELECT SupID, SupNam FROM Suppliers ORDER BY SupNam;"
        ' Create the dataadapter and datatable
        DadSup = New OleDb.OleDbDataAdapter(sSQLstring, sConString)
        datSup = New DataTable
        DadSup.Fill(datSup)
        cboSupplier.DataSource = datSup
        cboSupplier.DisplayMember = "SupNam"
        cboSupplier.ValueMember = "SupID"
        If oSupID Is Nothing Then
            cboSupplier.SelectedIndex = -1
        Else
            cboSupplier.SelectedValue = oSupID
        End If

    End Sub
    Private Sub btnUpdate_Click(ByVal sender As System.Object, _
      ByVal e As System.EventArgs) Handles btnUpdate.Click
        ' Purpose:   To allow the gift list details to be updated
        ' Inputs:   None
        ' Returns:  None
        ' On error: Report

        ' Update the changes made
        For Each ctl As Control In pnlToDoItem.Controls
            If TypeOf ctl Is TextBox Then ctl.Enabled = True
            If TypeOf ctl Is ComboBox Then ctl.Enabled = True
            If TypeOf ctl Is CheckBox Then ctl.Enabled = True
            If TypeOf ctl Is DateTimePicker Then ctl.Enabled = True
            ' Every button on the panel is disabled here, the navigation ones too, so the user
            ' cannot leave mid-edit.
            If TypeOf ctl Is Button Then ctl.Enabled = False
        Next ctl

        ' Buttons
        btnUpdate.Visible = False
        ' Save and Cancel are re-enabled only after the loop above has disabled all buttons, so
        ' these lines must stay after it.
        btnSave.Visible = True
        btnSave.Enabled = True
        btnCancel.Visible = True
        btnCancel.Enabled = True
        btnDelete.Visible = False
        btnDelete.Enabled = False

    End Sub
    ''' <summary>
    ''' Re-reads the record from the database, which drops any edits not saved.
    ''' </summary>
    Private Sub btnCancel_Click(ByVal sender As System.Object, _
      ByVal e As System.EventArgs) Handles btnCancel.Click
        ' Purpose:   To cancel the update or new
        ' Inputs:   None
        ' Returns:  None
        ' On error: Report

        ' Redisplay data
        DisplayData()

    End Sub
    ''' <summary>
    ''' Removes every GiftList row, the notes included since they live in the same row, then clears
    ''' the four calendar dates.
    ''' </summary>
    Private Sub btnDelete_Click(ByVal sender As System.Object, _
      ByVal e As System.EventArgs) Handles btnDelete.Click
        ' Purpose:   To delete the gift list details
        ' Inputs:   None
        ' Returns:  None
        ' On error: Report

        Dim CmdIns As OleDb.OleDbCommand
        Dim ConPub As Object
        Dim sSQLstring As String

        ' Confirm the deletion
        ' ~~~~~~~~~~~~~~~~~~~~
        If MessageBox.Show("Are you sure you wish to delete this entry?" & vbCrLf & _
              "This cannot be undone.", "PrireVel Wedding Planner", _
              MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If

        ' Delete the gift list from the database
        ' ~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~
        ' Create the command
        CmdIns = New OleDb.OleDbCommand

        ' Create the connection
        ConPub = _
            New OleDb.OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & _
                                      gsDBFile & ";Jet OLEDB:Database Password=YOUR_DB_PASSWORD;")
        ' Delete existing gift list
        sSQLstring = "DELETE * FROM GiftList"
        ConPub.Open()
        CmdIns = New OleDb.OleDbCommand(sSQLstring, ConPub)
        CmdIns.ExecuteNonQuery()
        ConPub.Close()

        ' Update the countdown calendar
        UpdateCountDownCalendar("", "AUTO", "GiftList.ConDat", "", 0)
        UpdateCountDownCalendar("", "AUTO", "GiftList.OrdDat", "", 0)
        UpdateCountDownCalendar("", "AUTO", "GiftList.AvailDat", "", 0)
        UpdateCountDownCalendar("", "AUTO", "GiftList.DelDat", "", 0)

        ' Redisplay data
        DisplayData()

    End Sub
    Private Sub btnSaverSeatPlan_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSaverSeatPlan.Click
        ' Purpose:  Saves the data grid changes
        ' Inputs:   None
        ' Outputs:  None
        ' On error: Report and exit


        Dim row As DataGridViewRow
        Dim CmdIns As OleDb.OleDbCommand
        Dim ConPub As Object
        Dim gusID As Long
        Dim Gif As String
        Dim iRow As Decimal
        Dim sSQLstring As String

        ' Create the command
        CmdIns = New OleDb.OleDbCommand

        ' Create the connection
        ConPub = New OleDb.OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & gsDBFile & ";Jet OLEDB:Database Password=YOUR_DB_PASSWORD;")

        iRow = 0
        ' Create the SQL string
        For Each row In grdSeatingPlan.Rows
            ' iRow advances with the For Each, so Rows(iRow) is the same row as row. Column 0 is
            ' the hidden GuestID. AllowUserToAddRows is off, so there is no blank new row whose
            ' empty ID would reach CLng.
            gusID = CLng(grdSeatingPlan.Rows(CInt(iRow)).Cells(0).Value)
            ' FormattedValue gives the text as shown, so an empty cell is written as an empty
            ' string rather than null.
            Gif = grdSeatingPlan.Rows(CInt(iRow)).Cells(3).FormattedValue
            sSQLstring = "Update Guests SET Gift = ? WHERE GuestID = " & gusID & ";"
            ConPub.Open()
            CmdIns = New OleDb.OleDbCommand(sSQLstring, ConPub)
            CmdIns.Parameters.AddWithValue("@Gift", Gif)
            CmdIns.ExecuteNonQuery()
            ConPub.Close()
            iRow = iRow + 1
        Next
        MessageBox.Show("Data saved successfully", "PrireVel Wedding Planner", _
               MessageBoxButtons.OK, MessageBoxIcon.None)

        ' Set buttons
        mMode = ""
        btnUpdateSeatingPlan.Visible = True
        btnUpdateSeatingPlan.Enabled = True
        btnSaverSeatPlan.Enabled = False
        btnSaverSeatPlan.Visible = False
        grdSeatingPlan.ReadOnly = True
        ' This refreshes the gift list record on the main panel; the guest grid keeps the values
        ' as edited.
        DisplayData()
    End Sub
    ''' <summary>
    ''' Lifts the grid-level lock so column 3, the only column not marked read-only, can be typed
    ''' in. Save and Update share one spot, and only one of them is shown.
    ''' </summary>
    Private Sub btnUpdateSeatingPlan_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUpdateSeatingPlan.Click
        grdSeatingPlan.ReadOnly = False
        btnUpdateSeatingPlan.Visible = False
        btnUpdateSeatingPlan.Enabled = False
        btnSaverSeatPlan.Enabled = True
        btnSaverSeatPlan.Visible = True
    End Sub
End Class
