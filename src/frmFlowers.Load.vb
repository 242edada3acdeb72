Imports System.Data.OleDb
Imports CrystalDecisions.CrystalReports.Engine

Partial Public Class frmFlowers
    Inherits System.Windows.Forms.Form

    ' This is the ID for this category (Category 12 - Flowers)

    ''' <summary>
    ''' Sets the category ID, titles and supplier list, and leaves every to-do item field locked
    ''' until something enables them.
    ''' </summary>
    Private Sub frmFlowers_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Set this forms category ID to 12 (we're in flowers)
        mlCatID = 12

        ' First, set all the lables/titles
        Me.Label1.Text = "Flowers"
        Me.lblSupNam.Text = "Flowers"
        Me.lblSupNam2.Text = "Flowers"
        Me.Label3.Text = "Flowers Reports"

        ' Now, set the categories
        Me.lblBrideGroom.Text = "Wedding of " & gsBride & " and " & gsGroom
        ' With no wedding date the date line stays blank, so the days-left count is not shown
        ' either.
        If gsWeddingDate = "" Then
            Me.lblWeddingDate.Text = ""
        Else
            ' With glDaysLeft at 30 this ends in "(30 days to go)".
            Me.lblWeddingDate.Text = "on " & gsWeddingDate & " (" & glDaysLeft & " days to go)"
        End If

        ' Now connect to the database
        Dim strConnection As String = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & gsDBFile & ";Jet OLEDB:Database Password=YOUR_DB_PASSWORD;"
        ' And then MSAccess code (for SQL server, PHP, MySQL or anything else support's ANSI SQL)

        Dim strSQL As String

        ' Now connect to the database, and select the products
        strSQL = "SELECT SupID, SupNam FROM Suppliers ORDER BY SupNam;"

        ' The adapter opens and closes its own connection during Fill. If the query returns no
        ' rows, the supplier list is simply empty.
        Dim supAdapter As OleDbDataAdapter = New OleDbDataAdapter(strSQL, strConnection)
        Dim supData As DataTable = New DataTable()
        supAdapter.Fill(supData)

        'Now bind the data to the objects
        Me.cboSupplier.DataSource = supData
        ' These two names must match the columns in the SELECT above, or the list cannot show
        ' names or return IDs.
        Me.cboSupplier.DisplayMember = "SupNam"
        Me.cboSupplier.ValueMember = "SupID"

        'Now set values so nothing is visible
        Me.cboSupplier.SelectedValue = -1

        ' So now show nothing at all
        Call DisplayData()

        ' Now set form backgrounds
        Me.BackColor = Color.FromArgb(255, 240, 245)
        Dim objControl As Control
        ' This walks only controls placed directly on the form. Controls inside pnlToDoItem keep
        ' their own colours, though the panel itself is recoloured.
        For Each objControl In Me.Controls
            If TypeOf objControl Is Label Then
                ' Labels get the same colour as the form so they blend into the background.
                objControl.BackColor = Color.FromArgb(255, 240, 245)
            End If
            If TypeOf objControl Is Panel Then
                objControl.BackColor = Color.FromArgb(255, 240, 245)
            End If
            If TypeOf objControl Is Button Then
                objControl.BackColor = Color.FromArgb(194, 194, 194)
            End If
        Next objControl

        ' Now disable all the controls on the 'to-do' item details
        For Each objControl In Me.pnlToDoItem.Controls
            ' Only direct children of the panel are locked. Labels and buttons in it stay enabled.
            If TypeOf objControl Is TextBox Then
                objControl.Enabled = False
            End If
            If TypeOf objControl Is ComboBox Then
                objControl.Enabled = False
            End If
            If TypeOf objControl Is CheckBox Then
                objControl.Enabled = False
            End If
            If TypeOf objControl Is DateTimePicker Then
                objControl.Enabled = False
            End If
        Next objControl

    End Sub

    ''' <summary>
    ''' The user is asked only while a to-do item panel is showing. Otherwise the form closes with
    ''' no prompt.
    ''' </summary>
    Private Sub frmFlowers_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        ' First, is any to-do item selected?  If it is, then ask the user if it's ok to exit
        If Me.pnlToDoItem.Visible = True Then
            ' Chr(13) & Chr(10) puts the warning on a second line. Answering No cancels the close
            ' and the app keeps running.
            If MessageBox.Show("Are you sure you wish to exit PrireVel Wedding Planner?" & Chr(13) & Chr(10) & "Any unsaved work will be lost.", "PrireVel Wedding Planner", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
                ' Exiting here is needed so the End below is not reached after the close is
                ' cancelled.
                e.Cancel = True
                Exit Sub
            End If
        End If

        End

    End Sub

End Class
