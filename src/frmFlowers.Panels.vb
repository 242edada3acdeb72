Imports System.Data
Imports System.Data.OleDb
Partial Public Class frmFlowers
    Inherits System.Windows.Forms.Form

    ' Modular variables

#Region "Display/Disable"

    ''' <summary>
    ''' Fill opens and closes the connection itself, so there is no explicit Open or Close. The
    ''' INNER JOIN drops any Flowers row whose SupID matches no supplier. If every row is dropped,
    ''' control goes to the clearing branch even though Flowers may still hold rows.
    ''' </summary>
    Private Sub DisplayData()

        ' Purpose : To display data & disable all
        '            buttons except DeleteUpdate

        Dim MyData As OleDbDataAdapter
        Dim SQL As String
        Dim Str As String
        Dim MyTable As DataTable
        Dim Control As Control
        Dim Row As DataRow

        Str = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & gsDBFile & ";Jet OLEDB:Database Password=DB_PASSWORD_PLACEHOLDER;"

        SQL = "SELECT Flowers.*, Suppliers.SupNam FROM Flowers INNER JOIN Suppliers ON Flowers.SupID = Suppliers.SupID;"

        MyData = New OleDbDataAdapter(SQL, Str)
        MyTable = New DataTable
        ' Clears mMode, the same reset the back buttons do when they return to the item panel.
        mMode = ""
        MyData.Fill(MyTable)

        If MyTable.Rows.Count <> 0 Then
            ' Only row 0 is shown; any further rows from the join are ignored.
            Row = MyTable.Rows(0)
            ' Display data into form
            cboSupplier.SelectedValue = Row.Item("SupID")
            ' Each field value is assigned directly to Text, so Visual Basic converts it to String
            ' at run time.
            txtBBouNum.Text = Row.Item("BBouNum")
            txtBMBouNum.Text = Row.Item("BMBouNum")
            txtFGPosNum.Text = Row.Item("FGPosNum")
            txtButNum.Text = Row.Item("ButNum")
            txtRegNum.Text = Row.Item("RegNum")
            txtRecNum.Text = Row.Item("RecNum")
            txtTableNum.Text = Row.Item("TableNum")
            txtCakeNum.Text = Row.Item("CakeNum")
            txtAltarNum.Text = Row.Item("AltarNum")
            txtPewNum.Text = Row.Item("PewNum")

            txtBBouDes.Text = Row.Item("BBouDes")
            txtBMBouDes.Text = Row.Item("BMBouDes")
            txtFGPosDes.Text = Row.Item("FGPosDes")
            txtButDes.Text = Row.Item("ButDes")
            txtRegDes.Text = Row.Item("RegDes")
            txtRecDes.Text = Row.Item("RecDes")
            txtTableDes.Text = Row.Item("TableDes")
            txtCakeDes.Text = Row.Item("CakeDes")
            txtAltarDes.Text = Row.Item("AltarDes")
            txtPewDes.Text = Row.Item("PewDes")

            ' An empty ConDat means the date was never set: the checkbox is cleared and the picker
            ' hidden. Otherwise the stored value is loaded into the picker. The next three dates
            ' follow the same pattern.
            If Row.Item("ConDat") = "" Then
                chkConDat.Checked = False
                datConDat.Visible = False
            Else
                chkConDat.Checked = True
                datConDat.Visible = True
                datConDat.Value = Row.Item("ConDat")
            End If
            If Row.Item("ProvBkDat") = "" Then
                chkProvBkDat.Checked = False
                datProvBkDat.Visible = False
            Else
                chkProvBkDat.Checked = True
                datProvBkDat.Visible = True
                datProvBkDat.Value = Row.Item("ProvBkDat")
            End If
            If Row.Item("BkCon") = "" Then
                chkBkCon.Checked = False
                datBkCon.Visible = False
            Else
                chkBkCon.Checked = True
                datBkCon.Visible = True
                datBkCon.Value = Row.Item("BkCon")
            End If
            If Row.Item("DelDat") = "" Then
                chkDelDat.Checked = False
                datDelDat.Visible = False
            Else
                chkDelDat.Checked = True
                datDelDat.Visible = True
                datDelDat.Value = Row.Item("DelDat")
            End If
            ' cboDelCol is set through Text. cboSupplier is instead matched on SupID through
            ' SelectedValue.
            cboDelCol.Text = Row.Item("DelCol")
            txtDelWho.Text = Row.Item("DelWho")
            txtDelInfo.Text = Row.Item("DelInfo")
            txtNotes.Text = Row.Item("FlowerNotes")

        Else
            ' Or clear form if no records
            cboSupplier.Text = ""
            ' Setting Text to empty and then SelectedIndex to -1 leaves the supplier combo with no
            ' selection and no text.
            cboSupplier.SelectedIndex = -1
            txtBBouNum.Text = ""
            txtBMBouNum.Text = ""
            txtFGPosNum.Text = ""
            txtButNum.Text = ""
            txtRegNum.Text = ""
            txtRecNum.Text = ""
            txtTableNum.Text = ""
            txtCakeNum.Text = ""
            txtAltarNum.Text = ""
            txtPewNum.Text = ""
            txtBBouDes.Text = ""
            txtBMBouDes.Text = ""
            txtFGPosDes.Text = ""
            txtButDes.Text = ""
            txtRegDes.Text = ""
            txtRecDes.Text = ""
            txtTableDes.Text = ""
            txtCakeDes.Text = ""
            txtAltarDes.Text = ""
            txtPewDes.Text = ""
            chkConDat.Checked = False
            datConDat.Visible = False
            chkProvBkDat.Checked = False
            datProvBkDat.Visible = False
            chkBkCon.Checked = False
            datBkCon.Visible = False
            chkDelDat.Checked = False
            datDelDat.Visible = False
            cboDelCol.SelectedIndex = -1
            txtDelWho.Text = ""
            txtDelInfo.Text = ""
            ' Notes saved before a supplier was chosen are in a row with no supplier.
            MyTable = New DataTable
            ' This query has no join, so it also sees rows with no matching supplier. Only the
            ' first row's notes are shown, and an empty table clears the box.
            MyData = New OleDbDataAdapter("SELECT FlowerNotes FROM Flowers", Str)
            MyData.Fill(MyTable)
            If MyTable.Rows.Count <> 0 Then
                txtNotes.Text = MyTable.Rows(0)("FlowerNotes")
            Else
                txtNotes.Text = ""
            End If
        End If

        ' Disable all textboxes & combos etc
        For Each Control In pnlToDoItem.Controls

            ' Only direct children of pnlToDoItem are visited. Inputs are disabled so the record
            ' is read-only, and every Button on the panel is enabled again. Controls inside nested
            ' containers keep their state.
            If TypeOf Control Is TextBox Then
                Control.Enabled = False
            End If

            If TypeOf Control Is ComboBox Then
                Control.Enabled = False
            End If

            If TypeOf Control Is CheckBox Then
                Control.Enabled = False
            End If

            If TypeOf Control Is DateTimePicker Then
                Control.Enabled = False
            End If

            If TypeOf Control Is Button Then
                Control.Enabled = True
            End If

        Next

        ' Show/Disable Edit buttons
        btnUpdate.Visible = True
        ' Leaves Update and Delete as the only edit actions; Save and Cancel are hidden and
        ' disabled in this read-only state.
        btnUpdate.Enabled = True
        btnSave.Visible = False
        btnSave.Enabled = False
        btnCancel.Visible = False
        btnCancel.Enabled = False
        btnDelete.Visible = True
        btnDelete.Enabled = True
    End Sub

#End Region

#Region "Button Controls"


    ''' <summary>
    ''' Shows frmToDoList, copies this form's Top, Left, Width and Height onto it so it opens in the
    ''' same place, then disposes this form. The bounds must be copied before Dispose.
    ''' </summary>
    Private Sub btnMainMenu2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMainMenu2.Click

        ' Purpose : Close current form & open To Do List
        '             form in previous location & size

        frmToDoList.Show()
        frmToDoList.Top = Me.Top
        frmToDoList.Left = Me.Left
        frmToDoList.Width = Me.Width
        frmToDoList.Height = Me.Height
        ' After this call no code may touch this form's controls.
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' Leaves the reports panel. Unlike btnBack3 and btnBack4, it keeps mMode and leaves pnlNotes
    ''' and pnlAttach as they are.
    ''' </summary>
    Private Sub btnBack_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBack.Click

        ' Purpose : Hide reports panel & show ToDoItem panel
        '             when back button is clicked

        pnlToDoItem.Visible = True
        pnlToDoItem.BringToFront()
        pnlReports.Visible = False

    End Sub

#End Region

#Region "Form Show Shown"

    ''' <summary>
    ''' Both panels start visible, and BringToFront puts the item panel on top. Because picBoxHELP
    ''' checks the item panel first, it then shows the item help topic.
    ''' </summary>
    Private Sub frmFlowers_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown

        pnlToDoItem.Visible = True
        pnlToDoItem.BringToFront()
        pnlReports.Visible = True

    End Sub

#End Region
#Region "Bottom Main Menu"
    ''' <summary>
    ''' Same close-and-return sequence as btnMainMenu2.
    ''' </summary>
    Private Sub btnMainMenu_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMainMenu.Click

        ' Purpose : Close current form & open To Do List
        '             form in previous location & size

        frmToDoList.Show()
        frmToDoList.Top = Me.Top
        frmToDoList.Left = Me.Left
        frmToDoList.Width = Me.Width
        frmToDoList.Height = Me.Height
        Me.Dispose()

    End Sub

#End Region

#Region "Reports Button"

    ''' <summary>
    ''' The other three panels are hidden too, not just covered. picBoxHELP therefore finds only
    ''' pnlReports visible and opens the reports topic.
    ''' </summary>
    Private Sub btnReports_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReports.Click

        ' Purpose : Show/hide relevant panels

        pnlReports.Visible = True
        pnlReports.BringToFront()
        pnlToDoItem.Visible = False
        pnlAttach.Visible = False
        pnlNotes.Visible = False

    End Sub

#End Region

#Region "Notes Controls"

    ''' <summary>
    ''' Clears mMode while switching back. pnlAttach is already hidden when btnNot shows the notes
    ''' panel.
    ''' </summary>
    Private Sub btnBack3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBack3.Click

        ' Purpose : Hide notes & reports panel
        '             show to do item panel

        mMode = ""
        pnlToDoItem.Visible = True
        pnlToDoItem.BringToFront()
        pnlNotes.Visible = False
        pnlReports.Visible = False

    End Sub

    Private Sub btnMainMenu4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMainMenu4.Click

        ' Purpose : Close current form & open To Do List
        '             form in previous location & size

        frmToDoList.Show()
        frmToDoList.Top = Me.Top
        frmToDoList.Left = Me.Left
        frmToDoList.Width = Me.Width
        frmToDoList.Height = Me.Height
        Me.Dispose()

    End Sub

    ''' <summary>
    ''' OLE DB binds ? placeholders by position, so the parameter name is only a label. With no
    ''' WHERE clause the UPDATE writes the same note to every Flowers row, which lets DisplayData
    ''' read it from whichever row comes first.
    ''' </summary>
    Private Sub btnSaveNotes_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSaveNotes.Click

        ' Purpose : Save changes to notes on command button 
        '            click


        Dim sSQL As String
        ' Declared as Object, so Open and Close are late-bound and resolved at run time.
        Dim MyConn As Object
        Dim MyCmd As OleDbCommand = New OleDbCommand()

        MyConn = New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & gsDBFile & ";Jet OLEDB:Database Password=DB_PASSWORD_PLACEHOLDER;")
        sSQL = "UPDATE Flowers SET FlowerNotes = ?"

        MyConn.Open()
        MyCmd = New OleDbCommand(sSQL, MyConn)
        MyCmd.Parameters.AddWithValue("@FlowerNotes", txtNotes.Text)
        ' If the UPDATE changes no rows, the table is empty. The command is then given INSERT text
        ' and keeps its single bound parameter.
        If MyCmd.ExecuteNonQuery() = 0 Then
            MyCmd.CommandText = "INSERT INTO Flowers (FlowerNotes) VALUES (?)"
            ' For example, an empty table makes the UPDATE return 0, so this INSERT adds one
            ' notes-only row. The next save updates that row and skips the insert.
            MyCmd.ExecuteNonQuery()
        End If
        MyConn.Close()
        MessageBox.Show("Data saved successfully", "PrireVel Wedding Planner", MessageBoxButtons.OK, MessageBoxIcon.None)

    End Sub

    Private Sub btnNot_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNot.Click

        ' Purpose : Show/hide relevant panels

        pnlNotes.Visible = True
        pnlNotes.BringToFront()
        pnlToDoItem.Visible = False
        pnlReports.Visible = False
        pnlAttach.Visible = False

    End Sub

    ''' <summary>
    ''' The note is saved through btnSaveNotes first so the preview reads the text now in the box.
    ''' That handler also shows its own confirmation message.
    ''' </summary>
    Private Sub btnPrintNotes_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrintNotes.Click

        ' Purpose : Display report of Notes for current head-of-
        '           wedding-party category 

        Dim frmNew As frmPreview

        ' Save changes to note first
        btnSaveNotes.PerformClick()

        ' Assign global variables for display of report
        gsReportFile = "notflowers.rpt"
        ' frmPreview reads these globals. Every report opened in this file passes an empty
        ' formula.
        gsFormula = ""

        ' Display report
        frmNew = New frmPreview()
        frmNew.Show()

    End Sub

#End Region

#Region "Attachments Controls"

    Private Sub btnAttFil_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAttFil.Click

        ' Purpose : Show any attached files & add/delete/view any
        '             attached documents

        Dim sSQL As String
        Dim MyConn As String
        Dim MyData As OleDbDataAdapter
        Dim MyTable As DataTable

        MyConn = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & gsDBFile & ";Jet OLEDB:Database Password=DB_PASSWORD_PLACEHOLDER;"

        ' Display files attached to this category
        sSQL = "Select * from ToDoFiles WHERE CatID = " & mlCatID
        MyData = New OleDbDataAdapter(sSQL, MyConn)
        MyTable = New DataTable()

        MyData.Fill(MyTable)

        If MyTable.Rows.Count <> 0 Then
            grdDocs.Visible = True
            grdDocs.DataSource = MyTable
            ' The grid relies on the column order of SELECT *. The first two columns are hidden
            ' and the third and fourth are labelled, and grdDocs_CellClick reads those same two
            ' positions back.
            grdDocs.Columns(0).Visible = False
            grdDocs.Columns(1).Visible = False
            grdDocs.Columns(2).HeaderText = "File name"
            grdDocs.Columns(3).HeaderText = "Description"
            grdDocs.Font = New Font("Arial", 10)
        Else
            ' With no attachments the grid is hidden rather than shown empty.
            grdDocs.Visible = False
        End If

        pnlAttach.Visible = True
        pnlAttach.BringToFront()
        pnlToDoItem.Visible = False
        pnlNotes.Visible = False
        pnlReports.Visible = False

        ' Clearing both boxes stops a selection left from an earlier visit from being saved or
        ' deleted.
        txtFilePath.Text = ""
        txtDocDes.Text = ""

    End Sub

    Private Sub btnMainMenu5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMainMenu5.Click

        ' Purpose : Close current form & open To Do List
        '             form in previous location & size

        frmToDoList.Show()
        frmToDoList.Top = Me.Top
        frmToDoList.Left = Me.Left
        frmToDoList.Width = Me.Width
        frmToDoList.Height = Me.Height
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' Hides the three other panels and clears mMode, like btnBack3.
    ''' </summary>
    Private Sub btnBack4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBack4.Click

        ' Purpose : Hide relevant panels & show ToDoitem panel

        mMode = ""
        pnlToDoItem.Visible = True
        pnlToDoItem.BringToFront()
        pnlNotes.Visible = False
        pnlReports.Visible = False
        pnlAttach.Visible = False

    End Sub

    ''' <summary>
    ''' The chosen full path goes into txtFilePath, which the save, delete and view buttons all
    ''' read.
    ''' </summary>
    Private Sub btnSelectFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSelectFile.Click

        ' Purpose : Show open dialog to allow user to
        '           choose any file to attach to head-of-
        '           wedding-party category

        OpenFileDialog1.ShowDialog()
        txtFilePath.Text = OpenFileDialog1.FileName
    End Sub

    ''' <summary>
    ''' Checks run in order: a path is entered, the file exists on disk, a description is entered.
    ''' Any failure exits before database work. The save is a delete and then an insert, so
    ''' attaching the same path again for this category replaces its description instead of adding a
    ''' second row.
    ''' </summary>
    Private Sub btnSaveDoc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSaveDoc.Click

        ' Purpose : Save attachment in database

        Dim sSQL As String
        Dim MyConn As Object
        Dim MyCmd As OleDbCommand = New OleDbCommand()
        Dim sSQL2 As String
        Dim MyConn2 As String
        Dim MyData2 As OleDbDataAdapter
        Dim MyTable2 As DataTable

        If txtFilePath.Text = "" Then
            MessageBox.Show("Please select a file to attach.", "PrireVel Wedding Planner", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        ' Check file exists
        If System.IO.File.Exists(txtFilePath.Text) = False Then
            MessageBox.Show("The selected file to attach does not exist." & vbCrLf & "Please select a valid file", "PrireVel Wedding Planner", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        If txtDocDes.Text = "" Then
            MessageBox.Show("Please enter a description of the file you are attaching.", "PrireVel Wedding Planner", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        MyConn = New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & gsDBFile & ";Jet OLEDB:Database Password=DB_PASSWORD_PLACEHOLDER;")

        ' First delete any existing attachment of same name
        On Error GoTo SaveDocFailed
        ' From here to the insert, any error jumps to SaveDocFailed, which closes the connection
        ' and shows the error text.
        sSQL = "DELETE * FROM ToDoFiles WHERE CatID = " & mlCatID & " AND FilePath = ?"
        MyConn.Open()
        MyCmd = New OleDbCommand(sSQL, MyConn)
        MyCmd.Parameters.AddWithValue("@FilePath", txtFilePath.Text)
        MyCmd.ExecuteNonQuery()
        MyConn.Close()

        ' Save attachment
        sSQL = "INSERT INTO ToDoFiles (CatID, FilePath, DocDes) VALUES (" & mlCatID & ",?,?)"
        ' For example, attaching a.doc a second time for one category deletes the first row and
        ' inserts a new one, leaving exactly one row for that path.
        MyConn.Open()
        MyCmd = New OleDbCommand(sSQL, MyConn)
        MyCmd.Parameters.AddWithValue("@FilePath", txtFilePath.Text)
        MyCmd.Parameters.AddWithValue("@DocDes", txtDocDes.Text)
        MyCmd.ExecuteNonQuery()
        MyConn.Close()
        ' From here errors are ignored, so a failure while refreshing the grid cannot reach
        ' SaveDocFailed once the data is already stored.
        On Error Resume Next
        MessageBox.Show("Data saved successfully", "PrireVel Wedding Planner", MessageBoxButtons.OK, MessageBoxIcon.None)

        ' Refresh document grid
        grdDocs.Columns.Clear()

        ' Display files attached to this category
        MyConn2 = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & gsDBFile & ";Jet OLEDB:Database Password=DB_PASSWORD_PLACEHOLDER;"
        ' Columns were cleared above so the new binding rebuilds them from the fresh table before
        ' positions 0 to 3 are hidden and relabelled again. This repeats btnAttFil's listing.
        sSQL2 = "Select * from ToDoFiles WHERE CatID = " & mlCatID
        MyData2 = New OleDbDataAdapter(sSQL2, MyConn2)
        MyTable2 = New DataTable()

        MyData2.Fill(MyTable2)

        If MyTable2.Rows.Count <> 0 Then
            grdDocs.Visible = True
            grdDocs.DataSource = MyTable2
            grdDocs.Columns(0).Visible = False
            grdDocs.Columns(1).Visible = False
            grdDocs.Columns(2).HeaderText = "File name"
            grdDocs.Columns(3).HeaderText = "Description"
            grdDocs.Font = New Font("Arial", 10)
        Else
            grdDocs.Visible = False
        End If
        ' Keeps the normal path from falling into the error label.
        Exit Sub
SaveDocFailed:
        ' This runs even if the failure came from Open; calling Close on a closed OleDbConnection
        ' does not throw.
        MyConn.Close()
        MessageBox.Show("The file could not be attached." & vbNewLine & Err.Description, "PrireVel Wedding Planner", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
    End Sub

    ''' <summary>
    ''' Deletes by category and the text in txtFilePath, normally filled by clicking a grid row. A
    ''' path that matches no row deletes nothing, and the grid is simply read again.
    ''' </summary>
    Private Sub btnDeleteDoc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDeleteDoc.Click

        ' Purpose : Delete attachment in database
        Dim sSQL As String
        Dim MyConn As Object
        Dim MyCmd As OleDbCommand = New OleDbCommand()
        Dim sSQL2 As String
        Dim MyConn2 As String
        Dim MyData2 As OleDbDataAdapter
        Dim MyTable2 As DataTable

        If txtFilePath.Text = "" Then
            MessageBox.Show("Please select a file to delete.", "PrireVel Wedding Planner", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        ' The Yes/No box returns only Yes or No, so anything other than No goes on to the delete.
        If MessageBox.Show("Are you sure you wish to delete the selected file?", "PrireVel Wedding Planner", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then
            Exit Sub
        End If

        MyConn = New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & gsDBFile & ";Jet OLEDB:Database Password=DB_PASSWORD_PLACEHOLDER;")

        ' Delete the selected attachment
        sSQL = "DELETE * FROM ToDoFiles WHERE CatID = " & mlCatID & " AND FilePath = ?"
        MyConn.Open()
        MyCmd = New OleDbCommand(sSQL, MyConn)
        MyCmd.Parameters.AddWithValue("@FilePath", txtFilePath.Text)
        MyCmd.ExecuteNonQuery()
        MyConn.Close()

        ' Refresh document grid
        grdDocs.Columns.Clear()

        ' Display files attached to this category
        MyConn2 = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & gsDBFile & ";Jet OLEDB:Database Password=DB_PASSWORD_PLACEHOLDER;"
        sSQL2 = "Select * from ToDoFiles WHERE CatID = " & mlCatID
        MyData2 = New OleDbDataAdapter(sSQL2, MyConn2)
        MyTable2 = New DataTable()

        MyData2.Fill(MyTable2)

        If MyTable2.Rows.Count <> 0 Then
            grdDocs.Visible = True
            grdDocs.DataSource = MyTable2
            grdDocs.Columns(0).Visible = False
            grdDocs.Columns(1).Visible = False
            grdDocs.Columns(2).HeaderText = "File name"
            grdDocs.Columns(3).HeaderText = "Description"
            grdDocs.Font = New Font("Arial", 10)
        Else
            grdDocs.Visible = False
        End If

        ' Both boxes are cleared so the removed path cannot be acted on a second time.
        txtFilePath.Text = ""
        txtDocDes.Text = ""
    End Sub

    ''' <summary>
    ''' Reads the current row's third and fourth cells, the path and description columns left
    ''' visible by the listing code. It uses CurrentRow rather than e.RowIndex, so clicking a header
    ''' reads whichever row was already current.
    ''' </summary>
    Private Sub grdDocs_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grdDocs.CellClick

        ' Purpose : To display attachment details in texboxes

        ' Display attachment details in textboxes
        txtFilePath.Text = grdDocs.CurrentRow.Cells(2).Value
        txtDocDes.Text = grdDocs.CurrentRow.Cells(3).Value

    End Sub

    ''' <summary>
    ''' Process.Start with a document path opens it in the program the shell links to its file type.
    ''' The existence check stops a missing file before that call.
    ''' </summary>
    Private Sub btnViewDoc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnViewDoc.Click

        If txtFilePath.Text = "" Then
            MessageBox.Show("Please select a file to view.", "PrireVel Wedding Planner", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        ' Check file exists
        If System.IO.File.Exists(txtFilePath.Text) = False Then
            MessageBox.Show("The selected file to view does not exist." & vbCrLf & "Please select a valid file", "PrireVel Wedding Planner", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        System.Diagnostics.Process.Start(txtFilePath.Text)
    End Sub

#End Region

#Region "HELP BUTTON"

    Private Sub picBoxHELP_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picBoxHELP.Click

        ' Purpose: Display a help message depending
        '           on which view of the form is active.

        ' Form Information
        Me.HelpProvider1.HelpNamespace = gsHelpFile

        ' Panels are tested in a fixed order and the first visible one picks the topic. After
        ' frmFlowers_Shown both item and reports panels are visible, so the item topic wins. If no
        ' panel is visible, no help opens.
        If Me.pnlToDoItem.Visible = True Then
            Help.ShowHelp(Me, HelpProvider1.HelpNamespace, HelpNavigator.Topic, "topic files\listinfo.htm")

        ElseIf Me.pnlAttach.Visible = True Then
            Help.ShowHelp(Me, HelpProvider1.HelpNamespace, HelpNavigator.Topic, "topic files\listfiles.htm")

        ElseIf Me.pnlNotes.Visible = True Then
            Help.ShowHelp(Me, HelpProvider1.HelpNamespace, HelpNavigator.Topic, "topic files\listnotes.htm")

        ElseIf Me.pnlReports.Visible = True Then
            Help.ShowHelp(Me, HelpProvider1.HelpNamespace, HelpNavigator.Topic, "topic files\listreps.htm")
        End If

    End Sub

#End Region

#Region "Print Report"
    ''' <summary>
    ''' Each checked radio button opens its own preview with its report file. The tests are separate
    ''' Ifs, and no preview opens when none is checked.
    ''' </summary>
    Private Sub btnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrint.Click

        ' Purpose : Displays selected report

        Dim frmNew As frmPreview

        ' Choose which report needs to be displayed & assign the appropriate report in global variable
        If rad1.Checked = True Then
            gsReportFile = "flowers.rpt"
            gsFormula = ""

            ' Display report
            frmNew = New frmPreview()
            frmNew.Show()
        End If
        If rad2.Checked = True Then
            gsReportFile = "supflowers.rpt"
            gsFormula = ""

            ' Display report
            frmNew = New frmPreview()
            frmNew.Show()
        End If

        If rad3.Checked = True Then
            gsReportFile = "cosflowers.rpt"
            gsFormula = ""

            ' Display report
            frmNew = New frmPreview()
            frmNew.Show()
        End If

    End Sub

#End Region

#Region "Control Check Changed"

    ''' <summary>
    ''' Shows or hides the date picker rather than enabling it, the same way DisplayData does, and
    ''' the picker keeps its value while hidden. Setting Checked in DisplayData also raises this
    ''' handler, which repeats the Visible change made there.
    ''' </summary>
    Private Sub chkProv_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkProvBkDat.CheckedChanged

        ' Purpose : Enable/Disable date boxes depending on
        '             whether relevant checkbox is checked

        If chkProvBkDat.Checked = True Then
            datProvBkDat.Visible = True
        Else
            datProvBkDat.Visible = False
        End If

    End Sub

    ''' <summary>
    ''' Same show-or-hide pattern, applied to the booking-confirmation checkbox and its date picker.
    ''' </summary>
    Private Sub chkConf_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkBkCon.CheckedChanged

        ' Purpose : Enable/Disable date boxes depending on
        '             whether relevant checkbox is checked

        If chkBkCon.Checked = True Then
            datBkCon.Visible = True
        Else
            datBkCon.Visible = False
        End If


    End Sub

#End Region

End Class
