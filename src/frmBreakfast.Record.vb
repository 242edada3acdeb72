' Edits and persists the single breakfast record shown on this form, and opens the supplier and
' cost screens from it. Saving checks the supplier and the numeric fields, builds values from the
' controls, and replaces the table contents inside a transaction. It then passes the three
' milestone dates to UpdateCountDownCalendar and reloads the form through DisplayData. Delete
' clears the table and those calendar entries the same way. The supplier list is requeried each
' time the combo opens, and the Update button switches the panel into edit mode.
Imports System.Data
Imports System.Data.SqlClient
Imports System.Data.OleDb
Imports System.Data.SqlTypes.SqlBoolean
Imports System.Data.SqlTypes.SqlInt32
Imports System.Data.SqlTypes.SqlString
Imports System.Data.SqlTypes.SqlMoney
Partial Public Class frmBreakfast
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Saves in this order: validate, normalise, replace rows, update the calendar, restore view
    ''' mode. Any failed check shows a message, focuses the offending control and returns before the
    ''' database is touched.
    ''' </summary>
    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        Dim ocmdAccess As New OleDbCommand
        Dim ocnndbConnection
        Dim strSQLCmd, strSQLInsert As String
        Dim strConDat As String
        Dim strProvBkDat As String
        Dim strBkCon As String
        Dim sToastRep As String
        Dim otrnTransaction As OleDbTransaction = Nothing

        ocnndbConnection = New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & gsDBFile & ";Jet OLEDB:Database Password=YOUR_DB_PASSWORD;")

        ' A supplier value of 0 stops the save before any other field is checked.
        If cboSupplier.SelectedValue = 0 Then
            MessageBox.Show("A supplier must be specified.", "PrireVel Wedding Planner", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            cboSupplier.Focus()
            Return
        End If
        ' Blank count boxes are rewritten to "0" in the controls themselves before the numeric
        ' checks, so an empty box passes validation and is saved as 0. The user sees the 0 even if
        ' a later check fails.
        If txtFavNum.Text = "" Then
            txtFavNum.Text = "0"
        End If
        If txtCamNum.Text = "" Then
            txtCamNum.Text = "0"
        End If
        If txtConNum.Text = "" Then
            txtConNum.Text = "0"
        End If
        If txtCardNum.Text = "" Then
            txtCardNum.Text = "0"
        End If
        If txtBalNum.Text = "" Then
            txtBalNum.Text = "0"
        End If
        If txtTabNum.Text = "" Then
            txtTabNum.Text = "0"
        End If
        If txtCanNum.Text = "" Then
            txtCanNum.Text = "0"
        End If
        If txtCenNum.Text = "" Then
            txtCenNum.Text = "0"
        End If
        If txtNapNum.Text = "" Then
            txtNapNum.Text = "0"
        End If
        If txtCovNum.Text = "" Then
            txtCovNum.Text = "0"
        End If
        If txtCCovNum.Text = "" Then
            txtCCovNum.Text = "0"
        End If
        ' IsNumeric accepts anything CDbl can convert later, such as "12" or "1.5". For example,
        ' "abc" stops here, while "12" is stored as 12.0.
        If Not IsNumeric(txtFavNum.Text) Then
            MessageBox.Show("Number of Favours must be numeric", "PrireVel Wedding Planner", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtFavNum.Focus()
            Return
        End If
        If Not IsNumeric(txtCamNum.Text) Then
            MessageBox.Show("Number of Cameras must be numeric", "PrireVel Wedding Planner", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtCamNum.Focus()
            Return
        End If
        If Not IsNumeric(txtConNum.Text) Then
            MessageBox.Show("Number of Confetti must be numeric", "PrireVel Wedding Planner", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtConNum.Focus()
            Return
        End If
        If Not IsNumeric(txtCardNum.Text) Then
            MessageBox.Show("Number of Card holder must be numeric", "PrireVel Wedding Planner", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtCardNum.Focus()
            Return
        End If
        If Not IsNumeric(txtBalNum.Text) Then
            MessageBox.Show("Number of Balloons must be numeric", "PrireVel Wedding Planner", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtBalNum.Focus()
            Return
        End If
        If Not IsNumeric(txtTabNum.Text) Then
            MessageBox.Show("Number of Table entertainments must be numeric", "PrireVel Wedding Planner", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtTabNum.Focus()
            Return
        End If
        If Not IsNumeric(txtCanNum.Text) Then
            MessageBox.Show("Number of Candles must be numeric", "PrireVel Wedding Planner", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtCanNum.Focus()
            Return
        End If
        If Not IsNumeric(txtCenNum.Text) Then
            MessageBox.Show("Number of Centrepieces must be numeric", "PrireVel Wedding Planner", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtCenNum.Focus()
            Return
        End If
        If Not IsNumeric(txtNapNum.Text) Then
            MessageBox.Show("Number of Napkins must be numeric", "PrireVel Wedding Planner", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtNapNum.Focus()
            Return
        End If
        If Not IsNumeric(txtCovNum.Text) Then
            MessageBox.Show("Number of Tablecovers must be numeric", "PrireVel Wedding Planner", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtCovNum.Focus()
            Return
        End If
        If Not IsNumeric(txtCCovNum.Text) Then
            MessageBox.Show("Number of Chair Covers must be numeric", "PrireVel Wedding Planner", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtCCovNum.Focus()
            Return
        End If
        ' Toast is stored as the single character "Y" or "N" rather than as a boolean.
        If chkToast.Checked Then
            sToastRep = "Y"
        Else
            sToastRep = "N"
        End If
        ' Each date is kept as the current culture's short date, without the time. An unticked
        ' date is stored as an empty string.
        If chkCons.Checked Then
            strConDat = datCons.Value.ToShortDateString()
        Else
            strConDat = ""
        End If
        If chkProv.Checked Then
            strProvBkDat = datProv.Value.ToShortDateString()
        Else
            strProvBkDat = ""
        End If
        If chkConf.Checked Then
            strBkCon = datConf.Value.ToShortDateString()
        Else
            strBkCon = ""
        End If

        ' The Breakfast table is treated as holding one row: every save deletes all rows and then
        ' inserts the current form. The delete and the insert run in one transaction on the
        ' same connection, so if the insert throws, the delete is undone.
        strSQLCmd = "DELETE * FROM Breakfast"

        ' The connection is opened outside the Try, so the Finally only has to close a connection
        ' that did open. There is no Catch, so a database error propagates out of the handler and
        ' skips the message, calendar updates and redisplay below.
        ocnndbConnection.Open()
        Try
        otrnTransaction = ocnndbConnection.BeginTransaction()
        ' The command must be given the open transaction. Otherwise OLE DB refuses to run it on a
        ' connection that has a pending transaction.
        ocmdAccess = New OleDbCommand(strSQLCmd, ocnndbConnection, otrnTransaction)

        ocmdAccess.ExecuteNonQuery()

        ' The column list names 34 columns and there are 34 placeholders. OLE DB binds "?" by
        ' position, not by name, so the order of the values array below must match this list
        ' exactly.
        strSQLInsert = "INSERT INTO Breakfast (SupID, BrekLoc, BrekTime, Toast, Speech, FavDes, FavNum, CamDes, CamNum, ConDes, ConNum, CardDes, CardNum, BalDes, BalNum, TabDes, TabNum, CanDes, CanNum, CenDes, CenNum, NapDes, NapNum, CosDes, CosNum, CovDes, CovNum, CCovDes, CCovNum, Item, BrekNotes, ConDat, ProvBkDat, BkCon) "
        strSQLInsert = strSQLInsert & _
                       "VALUES (?, ?, ?, ?, ?, ?, ?, ?, ?, ?, " & _
                       "?, ?, ?, ?, ?, ?, ?, ?, ?, ?, " & _
                       "?, ?, ?, ?, ?, ?, ?, ?, ?, ?, " & _
                       "?, ?, ?, ?)"

        ocmdAccess = New OleDbCommand(strSQLInsert, ocnndbConnection, otrnTransaction)

        ' Values are added in column order, and counts go through CDbl after validation. The
        ' CosDes and CosNum pair always receives "" and 0 here, and has no controls on this form.
        ' Adding a column means inserting its value at the same position in this array.
        For Each oValue As Object In New Object() {cboSupplier.SelectedValue, txtBrekLoc.Text, txtBrekTime.Text, sToastRep, txtSpeech.Text, _
                                                    txtFavDes.Text, CDbl(txtFavNum.Text), txtCamDes.Text, CDbl(txtCamNum.Text), _
                                                    txtConDes.Text, CDbl(txtConNum.Text), txtCardDes.Text, CDbl(txtCardNum.Text), _
                                                    txtBalDes.Text, CDbl(txtBalNum.Text), txtTabDes.Text, CDbl(txtTabNum.Text), _
                                                    txtCanDes.Text, CDbl(txtCanNum.Text), txtCenDes.Text, CDbl(txtCenNum.Text), _
                                                    txtNapDes.Text, CDbl(txtNapNum.Text), "", 0, _
                                                    txtCovDes.Text, CDbl(txtCovNum.Text), txtCCovDes.Text, CDbl(txtCCovNum.Text), _
                                                    txtItem.Text, txtNotes.Text, strConDat, strProvBkDat, strBkCon}
            ocmdAccess.Parameters.AddWithValue("?", oValue)
        Next

        ocmdAccess.ExecuteNonQuery()
        ' Commit runs only after the insert succeeds. If anything throws first, the Finally closes
        ' the connection with the transaction uncommitted.
        otrnTransaction.Commit()
        Finally
        ocnndbConnection.Close()
        End Try

        MessageBox.Show("Data saved successfully", "PrireVel Wedding Planner", MessageBoxButtons.OK, MessageBoxIcon.None)

        ' Each date string, which is empty when its checkbox is unticked, is passed with a key
        ' naming its table and column. This keeps the calendar in step with what was just saved.
        UpdateCountDownCalendar(strConDat, "AUTO", "Breakfast.ConDat", "", 0)
        UpdateCountDownCalendar(strProvBkDat, "AUTO", "Breakfast.ProvBkDat", "", 0)
        UpdateCountDownCalendar(strBkCon, "AUTO", "Breakfast.BkCon", "", 0)
        ' Clearing mMode and showing the item panel returns the form to view mode. DisplayData
        ' then reloads the controls from the saved row.
        mMode = ""
        pnlToDoItem.Visible = True
        pnlToDoItem.BringToFront()
        pnlReports.Visible = False

        DisplayData()
    End Sub

    ''' <summary>
    ''' Hands the selected supplier to frmSuppliers through the shared glSupID, and records this
    ''' form as the one to return to. The suppliers form is shown first and then given this form's
    ''' bounds, so it appears in the same place. This form is then hidden.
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
    ''' Passes this form's category ID through the shared glCatID, then hands over to frmCosts the
    ''' same way the suppliers button does.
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
    Private Sub txtBrekLoc_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtBrekLoc.LostFocus
        ' Moving the caret to the start scrolls a long entry back so its beginning is visible once
        ' the box loses focus.
        txtBrekLoc.SelectionStart = 0
    End Sub
    Private Sub txtSpeech_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSpeech.LostFocus
        txtSpeech.SelectionStart = 0
    End Sub
    ''' <summary>
    ''' The supplier list is reloaded every time the drop-down opens, so suppliers added on the
    ''' suppliers screen appear without reopening this form. The adapter opens and closes its own
    ''' connection during Fill.
    ''' </summary>
    Private Sub cboSupplier_DropDown(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboSupplier.DropDown
        Dim strConnection As String
        Dim strSQL As String

        strConnection = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & gsDBFile & ";Jet OLEDB:Database Password=YOUR_DB_PASSWORD;"
        strSQL = "SELECT SupID, SupNam FROM Suppliers ORDER BY SupNam;"
        Dim oadpAdapter As New OleDbDataAdapter(strSQL, strConnection)
        Dim odtbTable As New DataTable
        oadpAdapter.Fill(odtbTable)
        ' The current selection is captured before rebinding, because assigning a new DataSource
        ' resets the selection. It is restored by ID afterwards, or cleared with -1 when nothing
        ' was chosen.
        Dim oSupID As Object = cboSupplier.SelectedValue
        cboSupplier.DataSource = odtbTable
        cboSupplier.DisplayMember = "SupNam"
        cboSupplier.ValueMember = "SupID"
        If oSupID Is Nothing Then
            cboSupplier.SelectedIndex = -1
        Else
            cboSupplier.SelectedValue = oSupID
        End If
    End Sub
    ''' <summary>
    ''' Only direct children of pnlToDoItem are visited, so controls nested inside other containers
    ''' keep their state. Inputs are enabled and every button in the panel is disabled.
    ''' </summary>
    Private Sub btnUpdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUpdate.Click
        For Each acControl As Control In pnlToDoItem.Controls
            If TypeOf acControl Is TextBox Then
                acControl.Enabled = True
            End If
            If TypeOf acControl Is ComboBox Then
                acControl.Enabled = True
            End If
            If TypeOf acControl Is CheckBox Then
                acControl.Enabled = True
            End If
            If TypeOf acControl Is DateTimePicker Then
                acControl.Enabled = True
            End If
            If TypeOf acControl Is Button Then
                acControl.Enabled = False
            End If
        Next

        ' These lines must follow the loop. It may have just disabled Save and Cancel if they sit
        ' in the panel, and they are re-enabled here while Update and Delete stay hidden.
        btnUpdate.Visible = False
        btnSave.Visible = True
        btnSave.Enabled = True
        btnCancel.Visible = True
        btnCancel.Enabled = True
        btnDelete.Visible = False
        btnDelete.Enabled = False
    End Sub
    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        ' Cancelling discards unsaved edits by reloading the controls from the database through
        ' DisplayData.
        DisplayData()
    End Sub
    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        ' Only an explicit No aborts; closing the dialog any other way cannot produce a different
        ' result with YesNo buttons.
        If MessageBox.Show("Are you sure you wish to delete this entry?" & vbCrLf & "This cannot be undone.", "PrireVel Wedding Planner", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If

        Dim ocmdAccess As New OleDbCommand
        Dim ocnndbConnection
        Dim strSQLCmd As String

        ocnndbConnection = New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & gsDBFile & ";Jet OLEDB:Database Password=YOUR_DB_PASSWORD;")

        ' Deletes every row, matching the one-row treatment used by Save. Unlike Save, this runs
        ' without a transaction because it is a single statement.
        strSQLCmd = "DELETE * FROM Breakfast"

        ocnndbConnection.Open()
        ocmdAccess = New OleDbCommand(strSQLCmd, ocnndbConnection)

        ocmdAccess.ExecuteNonQuery()

        ocnndbConnection.Close()

        ' Passing empty strings for all three keys clears the calendar entries, in the same way an
        ' unticked date is saved.
        UpdateCountDownCalendar("", "AUTO", "Breakfast.ConDat", "", 0)
        UpdateCountDownCalendar("", "AUTO", "Breakfast.ProvBkDat", "", 0)
        UpdateCountDownCalendar("", "AUTO", "Breakfast.BkCon", "", 0)
        DisplayData()
    End Sub
End Class
