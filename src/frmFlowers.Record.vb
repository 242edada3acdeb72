' Handles the record actions of the flowers screen: checking and saving the single Flowers row,
' deleting it, switching between view and edit states, and jumping to the suppliers or costs
' screens. Save and delete each open their own Jet connection from gsDBFile and write to the
' Flowers table. Each closes that connection in a Finally block, then passes the four date fields
' to UpdateCountDownCalendar and calls DisplayData to redraw the form. btnUpdate_Click enables the
' input controls and shows btnSave and btnCancel. The supplier combo is rebound each time its list
' drops down.
Imports System.Data.OleDb
Partial Public Class frmFlowers
    Inherits System.Windows.Forms.Form


#Region " Save and Cancel "

    ''' <summary>
    ''' Flowers holds a single row, so saving deletes every row and then inserts one new row. The
    ''' delete and the insert run in one transaction, so if the insert fails the delete is rolled
    ''' back.
    ''' </summary>
    Private Sub btnSave_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSave.Click
        ' The supplier check comes first, so a zero value stops the save before any connection is
        ' opened or any row is deleted.
        If cboSupplier.SelectedValue = 0 Then
            MessageBox.Show("A supplier must be specified.", "PrireVel Wedding Planner", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            cboSupplier.Focus()
            Exit Sub
        End If
        ' Declare our variables - Jet OLE DB 4.0
        Dim oleDbSQLCommand As New OleDb.OleDbCommand
        Dim oleDbConnection = New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & gsDBFile & ";Jet OLEDB:Database Password=YOUR_DB_PASSWORD;")
        Dim sSQL, sConDat, sBkCon, sProvBkDat, sDelDat As String

        ' Each date checkbox decides whether its picker's value is saved. When unchecked, the
        ' field gets an empty string, which also reaches UpdateCountDownCalendar below; that is
        ' the same value btnDelete_Click passes for all four dates.
        If chkConDat.Checked = True Then
            ' The DateTime is converted to the current culture's short date, which drops the time
            ' whatever the length of the date format.
            sConDat = datConDat.Value.ToShortDateString()
        Else
            sConDat = ""
        End If

        If chkProvBkDat.Checked = True Then
            sProvBkDat = datProvBkDat.Value.ToShortDateString()
        Else
            sProvBkDat = ""
        End If

        If chkBkCon.Checked = True Then
            sBkCon = datBkCon.Value.ToShortDateString()
        Else
            sBkCon = ""
        End If

        If chkDelDat.Checked = True Then
            sDelDat = datDelDat.Value.ToShortDateString()
        Else
            sDelDat = ""
        End If

        ' Make sure blank text boxes are zero for database purposes
        If txtBBouNum.Text = "" Then
            ' The zero is written into the control itself, not only into the parameter, so the box
            ' shows 0 until DisplayData redraws the form.
            txtBBouNum.Text = "0"
        End If

        If txtBMBouNum.Text = "" Then
            txtBMBouNum.Text = "0"
        End If

        If txtFGPosNum.Text = "" Then
            txtFGPosNum.Text = "0"
        End If

        If txtButNum.Text = "" Then
            txtButNum.Text = "0"
        End If

        If txtRegNum.Text = "" Then
            txtRegNum.Text = "0"
        End If

        If txtRecNum.Text = "" Then
            txtRecNum.Text = "0"
        End If

        If txtTableNum.Text = "" Then
            txtTableNum.Text = "0"
        End If

        If txtCakeNum.Text = "" Then
            txtCakeNum.Text = "0"
        End If

        If txtAltarNum.Text = "" Then
            txtAltarNum.Text = "0"
        End If

        If txtPewNum.Text = "" Then
            txtPewNum.Text = "0"
        End If

        ' Build a SQL Delete statement (as may be an update of existing info or adding to blank entry
        sSQL = "DELETE * FROM Flowers"

        ' Open and BeginTransaction sit outside the Try, so a failure to open throws straight out
        ' of the handler with no connection to close.
        oleDbConnection.Open()
        Dim oleDbTrans As OleDbTransaction = oleDbConnection.BeginTransaction()
        Try

        ' Both commands are given oleDbTrans because OleDb refuses to run a command on a
        ' connection with a pending transaction unless its Transaction property is set to that
        ' transaction.
        oleDbSQLCommand = New OleDb.OleDbCommand(sSQL, oleDbConnection)
        oleDbSQLCommand.Transaction = oleDbTrans
        oleDbSQLCommand.ExecuteNonQuery()

        ' Build the SQL Statement for Inserting the record
        sSQL = "INSERT INTO Flowers (SupID, BBouNum, BBouDes, BMBouNum, BMBouDes, FGPosNum, FGPosDes, ButNum, ButDes, " & _
              "RegNum, RegDes, RecNum, RecDes, TableNum, TableDes, CakeNum, CakeDes, AltarNum, AltarDes, PewNum, PewDes, " & _
              "ConDat, ProvBkDat, BkCon, DelDat, DelCol, DelWho, DelInfo, FlowerNotes) "
        ' OleDb binds ? placeholders by position, so the 29 AddWithValue calls below must follow
        ' the column list in exactly this order. The @ names are only labels and are not matched
        ' against anything.
        sSQL = sSQL & "VALUES (?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?)"

        oleDbSQLCommand = New OleDb.OleDbCommand(sSQL, oleDbConnection)
        oleDbSQLCommand.Transaction = oleDbTrans
        ' Number boxes go in as text; for example, a blank txtPewNum becomes "0" above and is sent
        ' as the string "0". Dates go in as short-date strings or "".
        oleDbSQLCommand.Parameters.AddWithValue("@SupID", Me.cboSupplier.SelectedValue)
        oleDbSQLCommand.Parameters.AddWithValue("@BBouNum", txtBBouNum.Text)
        oleDbSQLCommand.Parameters.AddWithValue("@BBouDes", txtBBouDes.Text)
        oleDbSQLCommand.Parameters.AddWithValue("@BMBouNum", txtBMBouNum.Text)
        oleDbSQLCommand.Parameters.AddWithValue("@BMBouDes", txtBMBouDes.Text)
        oleDbSQLCommand.Parameters.AddWithValue("@FGPosNum", txtFGPosNum.Text)
        oleDbSQLCommand.Parameters.AddWithValue("@FGPosDes", txtFGPosDes.Text)
        oleDbSQLCommand.Parameters.AddWithValue("@ButNum", txtButNum.Text)
        oleDbSQLCommand.Parameters.AddWithValue("@ButDes", txtButDes.Text)
        oleDbSQLCommand.Parameters.AddWithValue("@RegNum", txtRegNum.Text)
        oleDbSQLCommand.Parameters.AddWithValue("@RegDes", txtRegDes.Text)
        oleDbSQLCommand.Parameters.AddWithValue("@RecNum", txtRecNum.Text)
        oleDbSQLCommand.Parameters.AddWithValue("@RecDes", txtRecDes.Text)
        oleDbSQLCommand.Parameters.AddWithValue("@TableNum", txtTableNum.Text)
        oleDbSQLCommand.Parameters.AddWithValue("@TableDes", txtTableDes.Text)
        oleDbSQLCommand.Parameters.AddWithValue("@CakeNum", txtCakeNum.Text)
        oleDbSQLCommand.Parameters.AddWithValue("@CakeDes", txtCakeDes.Text)
        oleDbSQLCommand.Parameters.AddWithValue("@AltarNum", txtAltarNum.Text)
        oleDbSQLCommand.Parameters.AddWithValue("@AltarDes", txtAltarDes.Text)
        oleDbSQLCommand.Parameters.AddWithValue("@PewNum", txtPewNum.Text)
        oleDbSQLCommand.Parameters.AddWithValue("@PewDes", txtPewDes.Text)
        oleDbSQLCommand.Parameters.AddWithValue("@ConDat", sConDat)
        oleDbSQLCommand.Parameters.AddWithValue("@ProvBkDat", sProvBkDat)
        oleDbSQLCommand.Parameters.AddWithValue("@BkCon", sBkCon)
        oleDbSQLCommand.Parameters.AddWithValue("@DelDat", sDelDat)
        oleDbSQLCommand.Parameters.AddWithValue("@DelCol", cboDelCol.Text)
        oleDbSQLCommand.Parameters.AddWithValue("@DelWho", txtDelWho.Text)
        oleDbSQLCommand.Parameters.AddWithValue("@DelInfo", txtDelInfo.Text)
        oleDbSQLCommand.Parameters.AddWithValue("@FlowerNotes", txtNotes.Text)
        oleDbSQLCommand.ExecuteNonQuery()
        ' Commit is the last step inside the Try. If either ExecuteNonQuery throws, Commit is
        ' skipped, Finally closes the connection and the exception leaves the handler. The success
        ' message, calendar updates and return to view mode below then do not run.
        oleDbTrans.Commit()

        Finally
        oleDbConnection.Close()
        End Try

        MessageBox.Show("Data saved successfully", "PrireVel Wedding Planner", MessageBoxButtons.OK, MessageBoxIcon.None)

        ' Update Countdown Calendar
        UpdateCountDownCalendar(sConDat, "AUTO", "Flowers.ConDat", "", 0)
        ' Each call pairs one date string with its Flowers column key. For example, with chkBkCon
        ' unchecked, sBkCon is "" and that empty string is what goes with Flowers.BkCon.
        UpdateCountDownCalendar(sProvBkDat, "AUTO", "Flowers.ProvBkDat", "", 0)
        UpdateCountDownCalendar(sBkCon, "AUTO", "Flowers.BkCon", "", 0)
        UpdateCountDownCalendar(sDelDat, "AUTO", "Flowers.DelDat", "", 0)

        ' Return to View mode after save
        mMode = ""
        ' The panel is shown and brought to the front while pnlReports is hidden, and DisplayData
        ' then redraws it, as btnCancel_Click does.
        pnlToDoItem.Visible = True
        pnlToDoItem.BringToFront()
        pnlReports.Visible = False

        DisplayData()
    End Sub

    ''' <summary>
    ''' Only visibility changes here. The save reads chkConDat.Checked, not the picker's Visible,
    ''' and a hidden picker keeps its Value.
    ''' </summary>
    Private Sub chkConDat_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkConDat.CheckedChanged
        If chkConDat.Checked = True Then
            datConDat.Visible = True
        Else
            datConDat.Visible = False
        End If

    End Sub

    ''' <summary>
    ''' Same pattern for datDelDat: the checkbox, not the picker's visibility, decides whether
    ''' sDelDat is filled on save.
    ''' </summary>
    Private Sub chkDelDat_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkDelDat.CheckedChanged
        If chkDelDat.Checked = True Then
            datDelDat.Visible = True
        Else
            datDelDat.Visible = False
        End If

    End Sub

#End Region
#Region " Show Suppliers and Costs Form "

    Private Sub btnSuppliers_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSuppliers.Click
        ' The globals are set before the other form is shown. This form is then hidden rather than
        ' closed, so its controls and fields keep their values while it is away.
        glSupID = cboSupplier.SelectedValue

        gbReturnToMenu = False
        gFrmReturnTo = Me
        frmSuppliers.Show()
        ' Copying Top, Left, Width and Height after Show puts the suppliers form exactly where
        ' this one was before this one is hidden.
        frmSuppliers.Top = Me.Top
        frmSuppliers.Left = Me.Left
        frmSuppliers.Width = Me.Width
        frmSuppliers.Height = Me.Height
        Me.Visible = False
    End Sub

    Private Sub btnCosts_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCosts.Click
        ' Record the sub-category for when we return to this form, then hide this form.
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

    Private Sub cboSupplier_DropDown(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboSupplier.DropDown
        ' Repopulate the Suppliers combo box
        Dim sConnection As String
        Dim sSelect As String
        Dim odbAdapter As OleDbDataAdapter
        Dim odtSupplier As DataTable

        sConnection = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & gsDBFile & ";Jet OLEDB:Database Password=YOUR_DB_PASSWORD;"

        sSelect = "SELECT SupID, SupNam FROM Suppliers ORDER BY SupNam;"

        ' The adapter is given a connection string, so it creates its own connection, which Fill
        ' opens and closes; no Close is needed here.
        odbAdapter = New OleDbDataAdapter(sSelect, sConnection)

        odtSupplier = New DataTable

        odbAdapter.Fill(odtSupplier)

        ' The current value is read before DataSource is replaced, because rebinding resets the
        ' selection. It is then restored, or the combo is left empty with index -1 when nothing
        ' was chosen. For example, a supplier with SupID 7 stays selected after the list is
        ' refilled.
        Dim oSupID As Object = cboSupplier.SelectedValue
        cboSupplier.DataSource = odtSupplier
        cboSupplier.DisplayMember = "SupNam"
        cboSupplier.ValueMember = "SupID"
        If oSupID Is Nothing Then
            cboSupplier.SelectedIndex = -1
        Else
            cboSupplier.SelectedValue = oSupID
        End If

    End Sub

#End Region

#Region " Update, Delete, Cancel "

    Private Sub btnUpdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUpdate.Click
        ' Enable Text Boxes, ComboBoxes etc for editing
        Dim MyControl As System.Windows.Forms.Control

        ' Only direct children of pnlToDoItem are visited, so controls inside a nested container
        ' keep their state. Buttons in the panel are disabled here, and the lines after the loop
        ' turn btnSave and btnCancel back on, so the loop must run first.
        For Each MyControl In pnlToDoItem.Controls
            If TypeOf MyControl Is TextBox Then
                MyControl.Enabled = True
            End If
            If TypeOf MyControl Is ComboBox Then
                MyControl.Enabled = True
            End If
            If TypeOf MyControl Is CheckBox Then
                MyControl.Enabled = True
            End If
            If TypeOf MyControl Is DateTimePicker Then
                MyControl.Enabled = True
            End If
            If TypeOf MyControl Is Button Then
                MyControl.Enabled = False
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

    Private Sub btnCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        ' Redisplay the stored values. Ignore any changes
        DisplayData()

    End Sub

    Private Sub btnDelete_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        Dim lreturn As DialogResult

        ' Confirm with user before deleting
        lreturn = MessageBox.Show("Are you sure you wish to delete this entry?" & vbCrLf & "This cannot be undone.", "PrireVel Wedding Planner", MessageBoxButtons.YesNo, MessageBoxIcon.Question)

        ' With YesNo buttons the only other answer is Yes, so any reply other than No goes on to
        ' delete.
        If lreturn = DialogResult.No Then
            Exit Sub
        End If

        Dim oleDbSQLCommand As New OleDb.OleDbCommand
        Dim oleDbConnection = New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & gsDBFile & ";Jet OLEDB:Database Password=YOUR_DB_PASSWORD;")
        Dim sSQL As String

        ' Build a SQL Delete statement (as may be an update of existing info or adding to blank entry
        sSQL = "DELETE * FROM Flowers"

        ' This is a single statement, so it runs without a transaction. If it throws, Finally
        ' still closes the connection, and the calendar updates and redisplay are skipped.
        oleDbConnection.Open()
        Try

        oleDbSQLCommand = New OleDb.OleDbCommand(sSQL, oleDbConnection)
        oleDbSQLCommand.ExecuteNonQuery()

        Finally
        oleDbConnection.Close()
        End Try

        ' Passing "" for all four keys matches what a save sends for an unchecked date, so each
        ' Flowers date is handed to the countdown calendar in the same way.
        UpdateCountDownCalendar("", "AUTO", "Flowers.ConDat", "", 0)
        UpdateCountDownCalendar("", "AUTO", "Flowers.ProvBkDat", "", 0)
        UpdateCountDownCalendar("", "AUTO", "Flowers.BkCon", "", 0)
        UpdateCountDownCalendar("", "AUTO", "Flowers.DelDat", "", 0)
        DisplayData()

    End Sub

#End Region

End Class
