Imports System.Data.OleDb

Partial Public Class frmBreakfast
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Activated runs every time the form regains focus, so the heading picks up any change made
    ''' elsewhere to the couple or the date.
    ''' </summary>
    Private Sub frmBreakfast_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        ' Events when the form is activated

        ' Bride and Groom
        lblBrideGroom.Text = "Wedding of " & gsBride & " and " & gsGroom

        ' Wedding Date and Days Left
        If gsWeddingDate = "" Then
            lblWeddingDate.Text = ""
        Else
            ' With glDaysLeft at 42, the label ends "(42 days to go)". The count is shown only
            ' when a wedding date is set.
            lblWeddingDate.Text = "on " & gsWeddingDate & " (" & glDaysLeft & " days to go)"
        End If

    End Sub

    Private Sub frmBreakfast_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Events on closing the form.
        If pnlToDoItem.Visible = True Then
            ' Choosing Yes, or closing while pnlToDoItem is hidden, reaches End, which stops the
            ' whole application rather than closing only this form.
            If MessageBox.Show("Are you sure you wish to exit PrireVel Wedding Planner?" & vbNewLine _
                               & "Any unsaved work will be lost.", "PrireVel Wedding Planner", _
                               MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
                ' Answering No keeps the form open with its unsaved edits in place.
                e.Cancel = True
            Else
                End
            End If
        Else
            End
        End If
    End Sub

    ''' <summary>
    ''' Loads the first breakfast booking into the panel in view mode, or blanks every field when
    ''' none exists. It then locks the inputs and shows only the view-mode buttons.
    ''' </summary>
    Private Sub DisplayData()
        ' Procedure to display the data

        Dim odaBreakfast As OleDbDataAdapter
        Dim sDBConnect, sSQL As String
        ' A new table on each call means a repeated load replaces the rows instead of adding to
        ' them. Only Rows(0) is ever shown, even if the query returns several bookings.
        Dim dtBreakfast As New DataTable
        ' Variables for displaying data.
        Dim drBreakfast As DataRow
        ' The loop below walks only the direct children of pnlToDoItem. Controls inside a nested
        ' container on the panel keep their current Enabled state.
        Dim ctlMyControl As Control

        ' Connection string as before.
        sDBConnect = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & gsDBFile & ";Jet OLEDB:Database Password=YOUR_DB_PASSWORD;"
        ' The inner join leaves out any Breakfast row whose SupID has no match in Suppliers, so
        ' such a booking is treated as no record and the screen is cleared.
        sSQL = "SELECT Breakfast.*, Suppliers.SupNam " & _
               "FROM Breakfast INNER JOIN Suppliers " & _
               "ON Breakfast.SupID = Suppliers.SupID;"
        ' Fill opens and closes the connection itself, so no explicit Open or Close is needed.
        odaBreakfast = New OleDbDataAdapter(sSQL, sDBConnect)

        ' Set the mode to view.
        mMode = ""

        ' Fill dtBreakfast with data.
        odaBreakfast.Fill(dtBreakfast)

        ' Display the first record.
        ' First we need to check that there is a record to display.
        If dtBreakfast.Rows.Count <> 0 Then
            ' We loaded a record, so display it.
            drBreakfast = dtBreakfast.Rows(0)
            ' The supplier is selected by the SupID value. The joined SupNam column is not used
            ' here.
            cboSupplier.SelectedValue = drBreakfast("SupID")
            txtBrekLoc.Text = CType(drBreakfast("BrekLoc"), String)
            txtBrekTime.Text = CType(drBreakfast("BrekTime"), String)
            ' Only the stored flag "Y" ticks the box. Any other value, such as "N", leaves it
            ' unticked.
            If drBreakfast("Toast") = "Y" Then
                chkToast.Checked = True
            Else
                chkToast.Checked = False
            End If
            txtSpeech.Text = CType(drBreakfast("Speech"), String)
            txtFavDes.Text = CType(drBreakfast("FavDes"), String)
            txtFavNum.Text = CType(drBreakfast("FavNum"), String)
            txtCamDes.Text = CType(drBreakfast("CamDes"), String)
            txtCamNum.Text = CType(drBreakfast("CamNum"), String)
            txtConDes.Text = CType(drBreakfast("ConDes"), String)
            txtConNum.Text = CType(drBreakfast("ConNum"), String)
            txtCardDes.Text = CType(drBreakfast("CardDes"), String)
            txtCardNum.Text = CType(drBreakfast("CardNum"), String)
            txtBalDes.Text = CType(drBreakfast("BalDes"), String)
            txtBalNum.Text = CType(drBreakfast("BalNum"), String)
            txtTabDes.Text = CType(drBreakfast("TabDes"), String)
            txtTabNum.Text = CType(drBreakfast("TabNum"), String)
            txtCanDes.Text = CType(drBreakfast("CanDes"), String)
            txtCanNum.Text = CType(drBreakfast("CanNum"), String)
            txtCenDes.Text = CType(drBreakfast("CenDes"), String)
            txtCenNum.Text = CType(drBreakfast("CenNum"), String)
            txtNapDes.Text = CType(drBreakfast("NapDes"), String)
            txtNapNum.Text = CType(drBreakfast("NapNum"), String)
            txtCovDes.Text = CType(drBreakfast("CovDes"), String)
            txtCovNum.Text = CType(drBreakfast("CovNum"), String)
            txtCCovDes.Text = CType(drBreakfast("CCovDes"), String)
            txtCCovNum.Text = CType(drBreakfast("CCovNum"), String)
            txtItem.Text = CType(drBreakfast("Item"), String)
            ' We may have some null values to deal with
            If drBreakfast("ConDat") = "" Then
                ' We have a null value.
                chkCons.Checked = False
                ' The tick box and the picker's visibility both follow whether a confirmed date is
                ' stored, so an empty value shows no date at all.
                datCons.Visible = False
            Else
                chkCons.Checked = True
                datCons.Visible = True
                ' The stored value must convert to a Date, or the cast raises an
                ' InvalidCastException.
                datCons.Value = CType(drBreakfast("ConDat"), Date)
            End If
            If drBreakfast("ProvBkDat") = "" Then
                ' We have a null value.
                chkProv.Checked = False
                datProv.Visible = False
            Else
                chkProv.Checked = True
                datProv.Visible = True
                ' The same rule applies to the provisional booking date: it is shown only when a
                ' value is stored.
                datProv.Value = CType(drBreakfast("ProvBkDat"), Date)
            End If
            If drBreakfast("BkCon") = "" Then
                ' We have a null value.
                chkConf.Checked = False
                datConf.Visible = False
            Else
                chkConf.Checked = True
                datConf.Visible = True
                ' The same rule applies to the booking confirmation date.
                datConf.Value = CType(drBreakfast("BkCon"), Date)
            End If
            txtNotes.Text = CType(drBreakfast("BrekNotes"), String)
        Else
            ' There are no values to display.
            ' Make sure the screen is clear.
            cboSupplier.Text = ""
            ' Clearing the text alone does not drop the selected item. Setting the index to -1
            ' leaves no supplier selected.
            cboSupplier.SelectedIndex = -1
            txtBrekLoc.Text = ""
            txtBrekTime.Text = ""
            chkToast.Checked = False
            txtSpeech.Text = ""
            txtFavNum.Text = ""
            txtFavDes.Text = ""
            txtCamNum.Text = ""
            txtCamDes.Text = ""
            txtConNum.Text = ""
            txtConDes.Text = ""
            txtCardNum.Text = ""
            txtCardDes.Text = ""
            txtBalNum.Text = ""
            txtBalDes.Text = ""
            txtTabNum.Text = ""
            txtTabDes.Text = ""
            txtCanNum.Text = ""
            txtCanDes.Text = ""
            txtCenNum.Text = ""
            txtCenDes.Text = ""
            txtNapNum.Text = ""
            txtNapDes.Text = ""
            txtCovNum.Text = ""
            txtCovDes.Text = ""
            txtCCovNum.Text = ""
            txtCCovDes.Text = ""
            txtItem.Text = ""
            chkCons.Checked = False
            datCons.Visible = False
            chkProv.Checked = False
            datProv.Visible = False
            chkProv.Checked = False
            chkConf.Checked = False
            datConf.Visible = False
            txtNotes.Text = ""
            ' Notes saved on the Notes page before any supplier was chosen are in a row of their own.
            odaBreakfast = New OleDbDataAdapter("SELECT BrekNotes FROM Breakfast", sDBConnect)
            dtBreakfast = New DataTable
            odaBreakfast.Fill(dtBreakfast)
            If dtBreakfast.Rows.Count <> 0 Then txtNotes.Text = dtBreakfast.Rows(0).Item("BrekNotes")
        End If


        ' Loop through all of the items in our panel, pnltodo.
        For Each ctlMyControl In pnlToDoItem.Controls
            ' See if the control is one we want to disable.
            ' The best tool we have for that is the If ...Typeof construct.
            If TypeOf ctlMyControl Is TextBox Then
                ' We have found a text control, disable it.
                ctlMyControl.Enabled = False
            End If
            If TypeOf ctlMyControl Is ComboBox Then
                ' We have found a Combo control, disable it.
                ctlMyControl.Enabled = False
            End If
            If TypeOf ctlMyControl Is CheckBox Then
                ' We have found a CheckBox control, disable it.
                ctlMyControl.Enabled = False
            End If
            If TypeOf ctlMyControl Is DateTimePicker Then
                ' We have found a DateTimePicker control, disable it.
                ctlMyControl.Enabled = False
            End If
            ' RadioButton and CheckBox derive from ButtonBase, not Button, so this test does not
            ' catch them. rad1 to rad3 match none of these tests and are left as they were.
            If TypeOf ctlMyControl Is Button Then
                ' We have found a Button control, enable it.
                ctlMyControl.Enabled = True
            End If
        Next

        ' These lines must follow the loop, which enables every Button on the panel. They hide and
        ' disable Save and Cancel again, so view mode offers only Update and Delete.
        btnUpdate.Visible = True
        btnUpdate.Enabled = True
        btnSave.Visible = False
        btnSave.Enabled = False
        btnCancel.Visible = False
        btnCancel.Enabled = False
        btnDelete.Visible = True
        btnDelete.Enabled = True

    End Sub


End Class
