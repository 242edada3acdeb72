' Handles form closing by asking for confirmation only while pnlToDoItem is visible, and otherwise
' ends the whole application at once.
Partial Public Class frmHoneymoon
    Inherits System.Windows.Forms.Form

    Private Sub frmHoneymoon_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If pnlToDoItem.Visible = True Then
            If MessageBox.Show("Are you sure you wish to exit PrireVel Wedding Planner?" & vbNewLine & "Any unsaved work will be lost.", "PrireVel Wedding Planner", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
                ' Answering No cancels the close and keeps the form open; Yes reaches End, which
                ' stops the application immediately.
                e.Cancel = True
            Else
                End
            End If
        Else
            End
        End If
    End Sub

End Class
