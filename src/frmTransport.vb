Imports System.Data.OleDb
Imports System.IO

Public Class frmTransport

    ''' <summary>
    ''' Only ever set to an empty string in this file: by DisplayData, btnSave and the Back handlers
    ''' of the Notes and Attachments panels.
    ''' </summary>
    Public mMode As String
    ''' <summary>
    ''' Category key for this form. Load sets it, the attachment queries build it into their SQL,
    ''' and btnCosts passes it on as glCatID.
    ''' </summary>
    Public mlCatID As Long

    Private Sub frmTransport_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim gsOLEDBConnStr As String
        Dim gsSQLStr As String
        Dim oDBAdapt As OleDbDataAdapter
        Dim dTbl As DataTable
        Dim ctl As Control

        mlCatID = 9

        'Set headings
        Label1.Text = "Transport"
        lblSupNam.Text = "Transport"
        lblSupNam2.Text = "Transport"
        Label3.Text = "Transport Reports"

        'Add bride and groom to heading
        lblBrideGroom.Text = "Wedding of " & gsBride & " and " & gsGroom

        'Put wedding date and number of days to go to heading
        If gsWeddingDate = "" Then
            lblWeddingDate.Text = ""
        Else
            ' An empty gsWeddingDate hides the whole date line rather than showing "on" with a
            ' blank date.
            lblWeddingDate.Text = "on " & gsWeddingDate & " (" & glDaysLeft & " days to go)"
        End If

        'Define connection string, SQL string and fill DataAdapter for the Suppliers combo box
        gsOLEDBConnStr = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & gsDBFile & ";Jet OLEDB:Database Password=DB_PASSWORD_PLACEHOLDER;"
        ' Same supplier query as cboSupplier_DropDown, which rebinds the list each time it opens.
        gsSQLStr = "SELECT SupID, SupNam FROM Suppliers ORDER BY SupNam;"
        oDBAdapt = New OleDbDataAdapter(gsSQLStr, gsOLEDBConnStr)

        dTbl = New DataTable
        ' Fill opens and closes the connection itself, so no explicit Open or Close is needed
        ' here.
        oDBAdapt.Fill(dTbl)

        'Use this DataTable as the DataSource for the Supplier combo box
        cboSupplier.DataSource = dTbl
        cboSupplier.DisplayMember = "SupNam"
        cboSupplier.ValueMember = "SupID"

        ' Done before DisplayData, which afterwards either selects the stored SupID or sets
        ' SelectedIndex to -1.
        cboSupplier.SelectedValue = -1

        ' Loads the booking before the panel inputs are locked below.
        DisplayData()

        'Colour controls on form
        BackColor = Drawing.Color.FromArgb(255, 240, 245)

        ' Controls holds only the form's direct children, so controls inside panels are not
        ' recoloured by this loop.
        For Each ctl In Controls
            If TypeOf ctl Is Label Then
                ctl.BackColor = Drawing.Color.FromArgb(255, 240, 245)
            End If
            If TypeOf ctl Is Panel Then
                ctl.BackColor = Drawing.Color.FromArgb(255, 240, 245)
            End If
            If TypeOf ctl Is Button Then
                ctl.BackColor = Drawing.Color.FromArgb(194, 194, 194)
            End If
        Next

        ' Locks every input on the booking panel, matching what DisplayData has just done. Buttons
        ' on the panel keep the state DisplayData gave them.
        For Each ctl In pnlToDoItem.Controls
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
    ''' Closing this form ends the whole application through End, not just the form. The Yes/No
    ''' check is asked only while the booking panel is visible, and No cancels the close.
    ''' </summary>
    Private Sub frmTransport_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        'Confirm exit
        If pnlToDoItem.Visible = True Then
            If MessageBox.Show("Are you sure you wish to exit PrireVel Wedding Planner?" & vbNewLine & "Any unsaved work will be lost.", "PrireVel Wedding Planner", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
                e.Cancel = True
            Else
                End
            End If
        Else
            End
        End If
    End Sub

    ''' <summary>
    ''' Reloads the booking from the database into the booking panel and puts it in locked view
    ''' mode. It is called by Load, btnSave, btnCancel and btnDelete.
    ''' </summary>
    Private Sub DisplayData()

        Dim gsOLEDBConnStr As String
        Dim gsSQLStr As String
        Dim oDBAdapt As OleDbDataAdapter
        Dim dTbl As DataTable
        Dim oRow As DataRow
        Dim ctl As Control

        'Define connection string, SQL string and fill DataAdapter
        gsOLEDBConnStr = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & gsDBFile & ";Jet OLEDB:Database Password=DB_PASSWORD_PLACEHOLDER;"
        ' The inner join returns nothing for a row whose SupID matches no supplier. A notes-only
        ' row made by btnSaveNotes therefore leads to the Else branch below.
        gsSQLStr = "SELECT Transport.*, Suppliers.SupNam FROM Transport INNER JOIN Suppliers ON Transport.SupID = Suppliers.SupID;"
        oDBAdapt = New OleDbDataAdapter(gsSQLStr, gsOLEDBConnStr)

        dTbl = New DataTable

        mMode = ""

        oDBAdapt.Fill(dTbl)

        'Get the one row and put into Transport fields
        If dTbl.Rows.Count Then

            'Display Transport Agent
            oRow = dTbl.Rows.Item(0)
            ' Only the first row is read. btnSave deletes all rows before inserting its one row.
            cboSupplier.SelectedValue = oRow.Item("SupID")

            'Display Ceremony location
            txtCerBridTrans.Text = oRow.Item("CerBridTrans")
            txtCerGroTrans.Text = oRow.Item("CerGroTrans")
            txtCerOthTrans.Text = oRow.Item("CerOthTrans")

            'Display Reception location
            txtRecBGTrans.Text = oRow.Item("RecBGTrans")
            txtRecOthTrans.Text = oRow.Item("RecOthTrans")

            'Display Accommodation location
            txtACCBGTrans.Text = oRow.Item("ACCBGTrans")
            txtACCOthTrans.Text = oRow.Item("ACCOthTrans")

            'Display time the bride is collected for ceremony and place collected from
            txtTransTime.Text = oRow.Item("TransTime")
            txtTransLoc.Text = oRow.Item("TransLoc")

            'Display dates provisionally booked and booking confirmed
            If oRow.Item("ProvBkDat") = "" Then
                ' An empty ProvBkDat means no provisional booking, so the picker is hidden and the
                ' box unticked.
                chkProv.Checked = False
                datProv.Visible = False
            Else
                chkProv.Checked = True
                datProv.Visible = True
                ' The stored short-date text is converted back to a Date for the picker under the
                ' current culture, the reverse of ToShortDateString in btnSave.
                datProv.Value = oRow.Item("ProvBkDat")
            End If
            ' Same pattern for the confirmed-booking date.
            If oRow.Item("BkCon") = "" Then
                chkConf.Checked = False
                datConf.Visible = False
            Else
                chkConf.Checked = True
                datConf.Visible = True
                datConf.Value = oRow.Item("BkCon")
            End If

            'Display notes
            txtNotes.Text = oRow.Item("TransportNotes")

        Else

            ' No booking row is joined to a supplier, so every field is cleared and nothing from
            ' an earlier display remains.
            cboSupplier.Text = ""
            cboSupplier.SelectedIndex = -1
            txtCerBridTrans.Text = ""
            txtCerGroTrans.Text = ""
            txtCerOthTrans.Text = ""
            txtRecBGTrans.Text = ""
            txtRecOthTrans.Text = ""
            txtACCBGTrans.Text = ""
            txtACCOthTrans.Text = ""
            txtTransTime.Text = ""
            txtTransLoc.Text = ""
            chkProv.Checked = False
            datProv.Visible = False
            chkConf.Checked = False
            datConf.Visible = False
            txtNotes.Text = ""
            ' Notes saved on the Notes page before any supplier was chosen are in a row of their own.
            oDBAdapt = New OleDbDataAdapter("SELECT TransportNotes FROM Transport", gsOLEDBConnStr)
            dTbl = New DataTable
            oDBAdapt.Fill(dTbl)
            ' btnSaveNotes writes the same notes into every Transport row, so taking the first row
            ' gives that text.
            If dTbl.Rows.Count <> 0 Then txtNotes.Text = dTbl.Rows(0).Item("TransportNotes")

        End If

        'Disable all controls
        For Each ctl In pnlToDoItem.Controls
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

        'Enable and disable buttons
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
    ''' btnMainMenu4 and btnMainMenu5 do the same.
    ''' </summary>
    Private Sub btnMainMenu2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMainMenu2.Click
        'Return to to-do list
        frmToDoList.Show()
        frmToDoList.Top = Me.Top
        frmToDoList.Left = Me.Left
        frmToDoList.Width = Me.Width
        frmToDoList.Height = Me.Height
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' Shows the booking panel again from the reports panel. pnlNotes and pnlAttach are left as
    ''' they are.
    ''' </summary>
    Private Sub btnBack_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBack.Click
        'Go back to to-do list screen from reports screen
        pnlToDoItem.Visible = True
        pnlToDoItem.BringToFront()
        pnlReports.Visible = False
    End Sub

    ''' <summary>
    ''' Shows the date picker only while its box is ticked. btnSave reads the picker only when the
    ''' box is ticked, so a hidden picker's value is not stored.
    ''' </summary>
    Private Sub chkProv_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkProv.CheckedChanged
        If chkProv.Checked = True Then
            datProv.Visible = True
        Else
            datProv.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Same rule for the confirmed-booking date.
    ''' </summary>
    Private Sub chkConf_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkConf.CheckedChanged
        If chkConf.Checked = True Then
            datConf.Visible = True
        Else
            datConf.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Both panels end up visible with the booking panel in front. picBoxHELP tests pnlToDoItem
    ''' first, so it opens the booking topic here.
    ''' </summary>
    Private Sub frmTransport_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Shown

        pnlToDoItem.Visible = True
        pnlToDoItem.BringToFront()
        pnlReports.Visible = True

    End Sub

    ''' <summary>
    ''' Same as btnMainMenu2_Click.
    ''' </summary>
    Private Sub btnMainMenu_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMainMenu.Click
        'Return to to-do list
        frmToDoList.Show()
        frmToDoList.Top = Me.Top
        frmToDoList.Left = Me.Left
        frmToDoList.Width = Me.Width
        frmToDoList.Height = Me.Height
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' Brings the reports panel forward and hides the other three. btnPrint reads the report choice
    ''' made here.
    ''' </summary>
    Private Sub btnReports_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReports.Click
        'Produce reports screen
        pnlReports.Visible = True
        pnlReports.BringToFront()
        pnlToDoItem.Visible = False
        pnlAttach.Visible = False
        pnlNotes.Visible = False
    End Sub
    ''' <summary>
    ''' Leaves Notes without saving. txtNotes keeps its text until DisplayData runs again, and
    ''' btnSave writes that text with the booking.
    ''' </summary>
    Private Sub btnBack3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBack3.Click

        'Go back to to-do list screen from Notes screen

        mMode = ""

        pnlToDoItem.Visible = True
        pnlToDoItem.BringToFront()
        pnlNotes.Visible = False
        pnlReports.Visible = False

    End Sub

    ''' <summary>
    ''' Same as btnMainMenu2_Click.
    ''' </summary>
    Private Sub btnMainMenu4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMainMenu4.Click
        'Return to to-do list
        frmToDoList.Show()
        frmToDoList.Top = Me.Top
        frmToDoList.Left = Me.Left
        frmToDoList.Width = Me.Width
        frmToDoList.Height = Me.Height
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' Writes the notes into every Transport row, and Save keeps at most one. If no row exists yet,
    ''' the notes go into a new row with no supplier.
    ''' </summary>
    Private Sub btnSaveNotes_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSaveNotes.Click

        Dim gsOLEDBConnStr As String
        Dim gOLEDBConn As Object
        Dim gOLEDBCmd As New OleDbCommand
        Dim gsSQLStr As String

        'Define connection string and initialise a connection object
        gsOLEDBConnStr = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & gsDBFile & ";Jet OLEDB:Database Password=DB_PASSWORD_PLACEHOLDER;"
        gOLEDBConn = New OleDbConnection(gsOLEDBConnStr)

        'Define SQL string
        gsSQLStr = "UPDATE Transport SET TransportNotes = ?"

        'Define SQL command

        'Open database connection
        gOLEDBConn.Open()

        'Initialise a database command object
        gOLEDBCmd = New OleDbCommand(gsSQLStr, gOLEDBConn)
        ' OleDb binds ? placeholders by position, so the parameter name is only a label.
        gOLEDBCmd.Parameters.AddWithValue("@TransportNotes", txtNotes.Text)

        'Execute command
        If gOLEDBCmd.ExecuteNonQuery() = 0 Then
            ' No row was updated, which means the table was empty. The same command, still holding
            ' the notes parameter, inserts a row with only TransportNotes set.
            gOLEDBCmd.CommandText = "INSERT INTO Transport (TransportNotes) VALUES (?)"
            gOLEDBCmd.ExecuteNonQuery()
        End If

        'Close database connection
        gOLEDBConn.Close()

        ' Reached only if both commands ran without an exception.
        MessageBox.Show("Data saved successfully", "PrireVel Wedding Planner", MessageBoxButtons.OK, MessageBoxIcon.None)

    End Sub

    ''' <summary>
    ''' Shows the Notes panel and hides the other three.
    ''' </summary>
    Private Sub btnNot_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNot.Click
        'Produce Notes screen
        pnlNotes.Visible = True
        pnlNotes.BringToFront()
        pnlToDoItem.Visible = False
        pnlReports.Visible = False
        pnlAttach.Visible = False
    End Sub
    ''' <summary>
    ''' Runs btnSaveNotes_Click first, which writes txtNotes to the database and shows its own
    ''' message. It then sets gsReportFile and gsFormula before a new frmPreview is created and
    ''' shown.
    ''' </summary>
    Private Sub btnPrintNotes_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrintNotes.Click

        'Save notes before printing
        btnSaveNotes.PerformClick()

        'Print notes
        gsReportFile = "nottransport.rpt"
        gsFormula = ""

        Dim rpt As New frmPreview

        'Show preview of report
        rpt.Show()

    End Sub

    Private Sub btnAttFil_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAttFil.Click

        Dim gsOLEDBConnStr As String
        Dim gsSQLStr As String
        Dim oDBAdapt As OleDbDataAdapter
        Dim dTbl As DataTable

        'Define connection string for all other tabs
        gsOLEDBConnStr = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & gsDBFile & ";Jet OLEDB:Database Password=DB_PASSWORD_PLACEHOLDER;"

        ' mlCatID is a Long, so concatenating it puts a plain number into the SQL.
        gsSQLStr = "Select * from ToDoFiles WHERE CatID = " & mlCatID

        'Fill DataAdapter
        oDBAdapt = New OleDbDataAdapter(gsSQLStr, gsOLEDBConnStr)
        dTbl = New DataTable
        oDBAdapt.Fill(dTbl)

        If dTbl.Rows.Count Then
            grdDocs.Visible = True
            grdDocs.DataSource = dTbl
            ' Columns are addressed by position: the first two are hidden, and columns 2 and 3 are
            ' shown as file path and description. grdDocs_CellClick reads the same two positions.
            grdDocs.Columns(0).Visible = False
            grdDocs.Columns(1).Visible = False
            grdDocs.Columns(2).HeaderText = "File name"
            grdDocs.Columns(3).HeaderText = "Description"
            grdDocs.Font = New Font("Arial", 10)
        Else
            grdDocs.Visible = False
        End If

        'Produce Attachments screen
        pnlAttach.Visible = True
        pnlAttach.BringToFront()
        pnlToDoItem.Visible = False
        pnlNotes.Visible = False
        pnlReports.Visible = False

        'Blank off file path text box and comments textbox
        txtFilePath.Text = ""
        ' Cleared so a later Save or Delete does not act on a path left from an earlier visit.
        txtDocDes.Text = ""

    End Sub

    ''' <summary>
    ''' Same as btnMainMenu2_Click.
    ''' </summary>
    Private Sub btnMainMenu5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMainMenu5.Click
        'Return to to-do list
        frmToDoList.Show()
        frmToDoList.Top = Me.Top
        frmToDoList.Left = Me.Left
        frmToDoList.Width = Me.Width
        frmToDoList.Height = Me.Height
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' Returns to the booking panel. Path and description stay in their boxes until btnAttFil
    ''' clears them.
    ''' </summary>
    Private Sub btnBack4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBack4.Click

        'Go back to to-do list screen from Attachments screen

        mMode = ""

        pnlToDoItem.Visible = True
        pnlToDoItem.BringToFront()
        pnlNotes.Visible = False
        pnlReports.Visible = False
        pnlAttach.Visible = False

    End Sub

    ''' <summary>
    ''' Copies FileName whichever button closed the dialog. Whether the file exists is checked only
    ''' when saving or viewing.
    ''' </summary>
    Private Sub btnSelectFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSelectFile.Click
        OpenFileDialog1.ShowDialog()
        txtFilePath.Text = OpenFileDialog1.FileName
    End Sub

    ''' <summary>
    ''' Attaches a file to this category after checking, in order, that a path was entered, that the
    ''' file exists and that a description was given. Each failed check shows a message and writes
    ''' nothing.
    ''' </summary>
    Private Sub btnSaveDoc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSaveDoc.Click

        Dim gsOLEDBConnStr As String
        Dim gOLEDBConn As Object
        Dim gOLEDBCmd As New OleDbCommand
        Dim gsSQLStr As String

        Dim sSQL As String

        Dim gsOLEDBConnStr2 As String
        Dim gsSQLStr2 As String
        Dim oDBAdapt2 As OleDbDataAdapter
        Dim dTbl2 As DataTable

        'Check that required fields have been entered
        If txtFilePath.Text = "" Then
            MessageBox.Show("Please select a file to attach.", "PrireVel Wedding Planner", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Else
            If File.Exists(txtFilePath.Text) = False Then
                MessageBox.Show("The selected file to attach does not exist." & vbNewLine & "Please select a valid file", "PrireVel Wedding Planner", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Else
                If txtDocDes.Text = "" Then
                    MessageBox.Show("Please enter a description of the file you are attaching.", "PrireVel Wedding Planner", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Else

                    'Define connection string and initialise a connection object
                    gsOLEDBConnStr = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & gsDBFile & ";Jet OLEDB:Database Password=DB_PASSWORD_PLACEHOLDER;"
                    gOLEDBConn = New OleDbConnection(gsOLEDBConnStr)

                    ' From here on, a failing database step jumps to the message at the end of this routine.
                    On Error GoTo SaveDocFailed

                    'Delete any existing record of this file
                    sSQL = "DELETE * FROM ToDoFiles WHERE CatID = " & mlCatID & " AND FilePath = ?"
                    ' Deleting any row with the same category and path before inserting keeps one
                    ' row per path. Attaching one file first as "Quote" and then as "Final quote"
                    ' leaves a single row described "Final quote".
                    gOLEDBConn.Open()
                    gOLEDBCmd = New OleDbCommand(sSQL, gOLEDBConn)
                    gOLEDBCmd.Parameters.AddWithValue("@FilePath", txtFilePath.Text)
                    gOLEDBCmd.ExecuteNonQuery()
                    ' The connection is closed here and reopened for the insert. An error in
                    ' either command jumps to SaveDocFailed, which closes it.
                    gOLEDBConn.Close()

                    'SQL to insert record
                    sSQL = "INSERT INTO ToDoFiles (CatID, FilePath, DocDes) VALUES (" & mlCatID & ", ?, ?)"

                    'Initialise an OLEDB command using the connection object

                    ' Open the database connection, execute the insert, then close the database connection.
                    gOLEDBConn.Open()
                    ' CatID is built into the SQL text, while path and description go in as
                    ' positional parameters in the order of the two ? marks.
                    gOLEDBCmd = New OleDbCommand(sSQL, gOLEDBConn)
                    gOLEDBCmd.Parameters.AddWithValue("@FilePath", txtFilePath.Text)
                    gOLEDBCmd.Parameters.AddWithValue("@DocDes", txtDocDes.Text)
                    gOLEDBCmd.ExecuteNonQuery()

                    gOLEDBConn.Close()
                    ' From here on errors are ignored, so a failure while refreshing the grid
                    ' neither reaches SaveDocFailed nor stops the routine.
                    On Error Resume Next

                    MessageBox.Show("Data saved successfully", "PrireVel Wedding Planner", MessageBoxButtons.OK, MessageBoxIcon.None)

                    'Now update doc viewer
                    grdDocs.Columns.Clear()

                    ' The old columns were cleared just before this, so the grid builds its
                    ' columns afresh from the new table before the positional settings below.
                    gsOLEDBConnStr2 = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & gsDBFile & ";Jet OLEDB:Database Password=DB_PASSWORD_PLACEHOLDER;"

                    gsSQLStr2 = "Select * from ToDoFiles WHERE CatID = " & mlCatID

                    'Fill DataAdapter
                    oDBAdapt2 = New OleDbDataAdapter(gsSQLStr2, gsOLEDBConnStr2)
                    dTbl2 = New DataTable
                    oDBAdapt2.Fill(dTbl2)

                    ' Same layout as btnAttFil_Click: an empty result hides the grid.
                    If dTbl2.Rows.Count Then
                        grdDocs.Visible = True
                        grdDocs.DataSource = dTbl2
                        grdDocs.Columns(0).Visible = False
                        grdDocs.Columns(1).Visible = False
                        grdDocs.Columns(2).HeaderText = "File name"
                        grdDocs.Columns(3).HeaderText = "Description"
                        grdDocs.Font = New Font("Arial", 10)
                    Else
                        grdDocs.Visible = False
                    End If

                End If
            End If
        End If

        ' Stops the successful path from falling into the error handler below.
        Exit Sub
SaveDocFailed:
        ' Reached only from errors raised before On Error Resume Next. It closes the connection
        ' and shows the error text, and the success message has not been shown.
        gOLEDBConn.Close()
        MessageBox.Show("The file could not be attached." & vbNewLine & Err.Description, "PrireVel Wedding Planner", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
    End Sub

    Private Sub btnDeleteDoc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDeleteDoc.Click
        Dim gsOLEDBConnStr2 As String
        Dim gsSQLStr2 As String
        Dim oDBAdapt2 As OleDbDataAdapter

        Dim sSQL As String
        Dim dTbl2 As DataTable

        If txtFilePath.Text = "" Then
            MessageBox.Show("Please select a file to delete.", "PrireVel Wedding Planner", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        Else
            If MessageBox.Show("Are you sure you wish to delete the selected file?", "PrireVel Wedding Planner", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
                Exit Sub
            End If
        End If

        'Define connection string and initialise a connection object
        Dim gsOLEDBConnStr As String = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & gsDBFile & ";Jet OLEDB:Database Password=DB_PASSWORD_PLACEHOLDER;"
        Dim gOLEDBConn As Object = New OleDbConnection(gsOLEDBConnStr)

        'Initialise an OLEDB command using the connection object
        Dim gOLEDBCmd As New OleDbCommand

        'Delete the record of this file
        sSQL = "DELETE * FROM ToDoFiles WHERE CatID = " & mlCatID & " AND FilePath = ?"
        gOLEDBConn.Open()
        gOLEDBCmd = New OleDbCommand(sSQL, gOLEDBConn)
        gOLEDBCmd.Parameters.AddWithValue("@FilePath", txtFilePath.Text)
        ' A path with no matching row deletes nothing, and the grid is reloaded unchanged.
        gOLEDBCmd.ExecuteNonQuery()
        gOLEDBConn.Close()

        'Clear document viewer
        grdDocs.Columns.Clear()

        'Now update doc viewer
        gsOLEDBConnStr2 = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & gsDBFile & ";Jet OLEDB:Database Password=DB_PASSWORD_PLACEHOLDER;"

        gsSQLStr2 = "Select * from ToDoFiles WHERE CatID = " & mlCatID

        'Fill DataAdapter
        oDBAdapt2 = New OleDbDataAdapter(gsSQLStr2, gsOLEDBConnStr2)
        dTbl2 = New DataTable
        oDBAdapt2.Fill(dTbl2)

        ' Same layout rules as btnAttFil_Click: an empty result hides the grid.
        If dTbl2.Rows.Count Then
            grdDocs.Visible = True
            grdDocs.DataSource = dTbl2
            grdDocs.Columns(0).Visible = False
            grdDocs.Columns(1).Visible = False
            grdDocs.Columns(2).HeaderText = "File name"
            grdDocs.Columns(3).HeaderText = "Description"
            grdDocs.Font = New Font("Arial", 10)
        Else
            grdDocs.Visible = False
        End If

        'Blank off file path text box and comments textbox
        txtFilePath.Text = ""
        txtDocDes.Text = ""

    End Sub

    ''' <summary>
    ''' Copies cells 2 and 3 of the grid's current row into the boxes that btnDeleteDoc, btnSaveDoc
    ''' and btnViewDoc read.
    ''' </summary>
    Private Sub grdDocs_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grdDocs.CellClick

        txtFilePath.Text = grdDocs.CurrentRow.Cells(2).Value()
        txtDocDes.Text = grdDocs.CurrentRow.Cells(3).Value()

    End Sub

    ''' <summary>
    ''' Checks that a path was entered and that the file exists. It then hands the path to
    ''' Process.Start, which opens it with the program associated with its type.
    ''' </summary>
    Private Sub btnViewDoc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnViewDoc.Click
        If txtFilePath.Text = "" Then
            MessageBox.Show("Please select a file to view.", "PrireVel Wedding Planner", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Else
            If File.Exists(txtFilePath.Text) = False Then
                MessageBox.Show("The selected file to view does not exist." & vbNewLine & "Please select a valid file", "PrireVel Wedding Planner", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Else
                System.Diagnostics.Process.Start(txtFilePath.Text)
            End If
        End If
    End Sub


    ''' <summary>
    ''' Picks a help topic from the first visible panel in the order booking, attachments, notes,
    ''' reports. Panels can be visible behind one another, as after Shown, so this order decides the
    ''' topic, and with none visible no help opens.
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
    ''' Opens one preview per ticked option. Each sets the report file and an empty formula in the
    ''' globals before its frmPreview is created, and with no option ticked nothing happens.
    ''' </summary>
    Private Sub btnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrint.Click

        If rad1.Checked = True Then
            'Single report
            gsReportFile = "transport.rpt"
            gsFormula = ""

            'Show preview of report
            Dim rpt As New frmPreview
            rpt.Show()
        End If

        If rad2.Checked = True Then
            'Supplier with times and locations
            gsReportFile = "suptransport.rpt"
            gsFormula = ""

            'Show preview of report
            Dim rpt As New frmPreview
            rpt.Show()
        End If

        If rad3.Checked = True Then
            'Cost only with notes
            gsReportFile = "costransport.rpt"
            gsFormula = ""

            'Show preview of report
            Dim rpt As New frmPreview
            rpt.Show()
        End If

    End Sub

    ''' <summary>
    ''' Saves the booking: it replaces every Transport row with one row built from the controls,
    ''' passes both dates to UpdateCountDownCalendar, and returns to view mode through DisplayData.
    ''' </summary>
    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        ' Stops before any database work when the selected supplier value compares equal to 0. The
        ' combo is then focused so a supplier can be picked.
        If cboSupplier.SelectedValue = 0 Then
            MessageBox.Show("A supplier must be specified.", "PrireVel Wedding Planner", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            cboSupplier.Focus()
            Exit Sub
        End If

        Dim gsOLEDBConnStr As String
        Dim gOLEDBConn As Object
        Dim gOLEDBCmd As New OleDbCommand
        Dim gsSQLStr As String
        Dim gsProvBkDat As String
        Dim gsBkCon As String

        'Define connection string and initialise a connection object
        gsOLEDBConnStr = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & gsDBFile & ";Jet OLEDB:Database Password=DB_PASSWORD_PLACEHOLDER;"
        gOLEDBConn = New OleDbConnection(gsOLEDBConnStr)

        'Set up a value for dates booked and confirmed
        If chkProv.Checked = True Then
            ' The stored text is the current culture's short date, without the time.
            gsProvBkDat = datProv.Value.ToShortDateString()
        Else
            ' An unticked box stores an empty string, which DisplayData reads back as no date.
            gsProvBkDat = ""
        End If

        If chkConf.Checked = True Then
            gsBkCon = datConf.Value.ToShortDateString()
        Else
            gsBkCon = ""
        End If

        ' Deleting every row, including a notes-only row from btnSaveNotes, before the insert
        ' leaves one row after commit. DisplayData reads that row as row 0.
        gsSQLStr = "DELETE * FROM Transport"

        'Define SQL command

        'Open database connection
        gOLEDBConn.Open()
        ' Delete and insert run in one transaction. If either throws, Commit is never reached and
        ' Finally closes the connection, which rolls back the pending work. The exception then
        ' leaves the method before the message, the calendar calls and DisplayData.
        Dim gOLEDBTrans As OleDbTransaction = gOLEDBConn.BeginTransaction()
        Try

        'Initialise a database command object
        gOLEDBCmd = New OleDbCommand(gsSQLStr, gOLEDBConn, gOLEDBTrans)

        'Execute command
        gOLEDBCmd.ExecuteNonQuery()

        'Define SQL string
        gsSQLStr = "INSERT INTO Transport " & _
                     "(SupID, CerBridTrans, CerGroTrans, CerOthTrans, RecBGTrans, RecOthTrans, AccBGTrans, AccOthTrans, TransportNotes, TransTime, TransLoc, ProvBkDat, BkCon) "

        ' Thirteen ? marks match the thirteen columns. The parameters below must be added in that
        ' same order because OleDb binds by position.
        gsSQLStr = gsSQLStr & " VALUES (?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?)"

        'Define SQL command

        'Initialise a database command object
        gOLEDBCmd = New OleDbCommand(gsSQLStr, gOLEDBConn, gOLEDBTrans)
        gOLEDBCmd.Parameters.AddWithValue("@SupID", cboSupplier.SelectedValue)
        gOLEDBCmd.Parameters.AddWithValue("@CerBridTrans", txtCerBridTrans.Text)
        gOLEDBCmd.Parameters.AddWithValue("@CerGroTrans", txtCerGroTrans.Text)
        gOLEDBCmd.Parameters.AddWithValue("@CerOthTrans", txtCerOthTrans.Text)
        gOLEDBCmd.Parameters.AddWithValue("@RecBGTrans", txtRecBGTrans.Text)
        gOLEDBCmd.Parameters.AddWithValue("@RecOthTrans", txtRecOthTrans.Text)
        gOLEDBCmd.Parameters.AddWithValue("@AccBGTrans", txtACCBGTrans.Text)
        gOLEDBCmd.Parameters.AddWithValue("@AccOthTrans", txtACCOthTrans.Text)
        ' txtNotes is the box btnSaveNotes writes, so saving the booking also saves any notes
        ' typed there.
        gOLEDBCmd.Parameters.AddWithValue("@TransportNotes", txtNotes.Text)
        gOLEDBCmd.Parameters.AddWithValue("@TransTime", txtTransTime.Text)
        gOLEDBCmd.Parameters.AddWithValue("@TransLoc", txtTransLoc.Text)
        gOLEDBCmd.Parameters.AddWithValue("@ProvBkDat", gsProvBkDat)
        gOLEDBCmd.Parameters.AddWithValue("@BkCon", gsBkCon)

        'Execute command
        gOLEDBCmd.ExecuteNonQuery()
        gOLEDBTrans.Commit()
        Finally

        'Close database connection
        gOLEDBConn.Close()
        End Try

        MessageBox.Show("Data saved successfully", "PrireVel Wedding Planner", MessageBoxButtons.OK, MessageBoxIcon.None)

        ' Each call gets the date text, or an empty string when unticked, and a key naming the
        ' Transport field it belongs to.
        UpdateCountDownCalendar(gsProvBkDat, "AUTO", "Transport.ProvBkDat", "", 0)
        UpdateCountDownCalendar(gsBkCon, "AUTO", "Transport.BkCon", "", 0)

        mMode = ""

        pnlToDoItem.Visible = True
        pnlToDoItem.BringToFront()
        pnlReports.Visible = False

        ' Reloads what was just written and puts the form back in view mode.
        DisplayData()

    End Sub

    ''' <summary>
    ''' Passes the selected supplier and this form, as gFrmReturnTo, through globals before showing
    ''' frmSuppliers at the same bounds. This form is hidden, not disposed, so its state and any
    ''' unsaved edits remain.
    ''' </summary>
    Private Sub btnSuppliers_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSuppliers.Click
        'Pass supplier record to be displayed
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
    ''' Same hand-over to frmCosts, passing mlCatID as glCatID.
    ''' </summary>
    Private Sub btnCosts_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCosts.Click
        'Pass cost record to be displayed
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
    ''' Rebinds the supplier list from the database each time it drops down, so suppliers added in
    ''' the meantime appear.
    ''' </summary>
    Private Sub cboSupplier_DropDown(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboSupplier.DropDown

        Dim gsOLEDBConnStr As String
        Dim gsSQLStr As String
        Dim oDBAdapt As OleDbDataAdapter
        Dim dTbl As DataTable
        ' Captured before rebinding, because assigning a new DataSource changes the selection. It
        ' is restored below, or the combo is left with no selection if nothing was selected.
        Dim oSupID As Object = cboSupplier.SelectedValue

        'Define connection string, SQL string and fill DataAdapter
        gsOLEDBConnStr = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & gsDBFile & ";Jet OLEDB:Database Password=DB_PASSWORD_PLACEHOLDER;"

        gsSQLStr = "SELECT SupID, SupNam FROM Suppliers ORDER BY SupNam;"
        oDBAdapt = New OleDbDataAdapter(gsSQLStr, gsOLEDBConnStr)

        dTbl = New DataTable
        oDBAdapt.Fill(dTbl)

        'Use this DataTable as the DataSource for the Supplier combo box
        cboSupplier.DataSource = dTbl
        cboSupplier.DisplayMember = "SupNam"
        cboSupplier.ValueMember = "SupID"
        If oSupID Is Nothing Then
            cboSupplier.SelectedIndex = -1
        Else
            cboSupplier.SelectedValue = oSupID
        End If

    End Sub

    ''' <summary>
    ''' Enters edit mode: inputs on the booking panel are unlocked and its buttons disabled. Save
    ''' and Cancel are then shown and Update and Delete hidden, after the loop, so the loop cannot
    ''' override them.
    ''' </summary>
    Private Sub btnUpdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUpdate.Click
        Dim ctl As Control

        'Enable all controls
        For Each ctl In pnlToDoItem.Controls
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

        'Enable and disable buttons
        btnUpdate.Visible = False
        btnSave.Visible = True
        btnSave.Enabled = True
        btnCancel.Visible = True
        btnCancel.Enabled = True
        btnDelete.Visible = False
        btnDelete.Enabled = False
    End Sub

    ''' <summary>
    ''' Discards edits by reloading the stored booking, which also restores view mode.
    ''' </summary>
    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        DisplayData()
    End Sub

    ''' <summary>
    ''' After a Yes/No check, deletes every Transport row, notes included. It then clears three
    ''' calendar entries and redisplays the now empty form.
    ''' </summary>
    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click

        Dim gsOLEDBConnStr As String
        Dim gOLEDBConn As Object
        Dim gOLEDBCmd As New OleDbCommand
        Dim gsSQLStr As String

        'Confirm delete
        If MessageBox.Show("Are you sure you wish to delete this entry?" & vbNewLine & "This cannot be undone.", "PrireVel Wedding Planner", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If

        'Define connection string and initialise a connection object
        gsOLEDBConnStr = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & gsDBFile & ";Jet OLEDB:Database Password=DB_PASSWORD_PLACEHOLDER;"
        gOLEDBConn = New OleDbConnection(gsOLEDBConnStr)

        'Define SQL string
        gsSQLStr = "DELETE * FROM Transport"

        'Define SQL command

        'Open database connection
        gOLEDBConn.Open()

        'Initialise a database command object
        gOLEDBCmd = New OleDbCommand(gsSQLStr, gOLEDBConn)

        'Execute command
        gOLEDBCmd.ExecuteNonQuery()

        'Close database connection
        gOLEDBConn.Close()

        ' Transport.ConDat is cleared as well, although btnSave in this form writes only ProvBkDat
        ' and BkCon.
        UpdateCountDownCalendar("", "AUTO", "Transport.ConDat", "", 0)
        UpdateCountDownCalendar("", "AUTO", "Transport.ProvBkDat", "", 0)
        UpdateCountDownCalendar("", "AUTO", "Transport.BkCon", "", 0)

        DisplayData()
    End Sub
End Class
