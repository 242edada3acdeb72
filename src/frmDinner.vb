''' <summary>
''' A to-do screen set up entirely by the four values it passes to frmToDoScreen.
''' </summary>
Public Class frmDinner
    Inherits frmToDoScreen

    Public Sub New()
        MyBase.New("Dinner", 26, "Rehearsal Dinner", "dinner")
    End Sub
End Class
