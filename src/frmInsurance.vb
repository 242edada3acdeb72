''' <summary>
''' Reuses frmToDoScreen for wedding insurance by passing three fixed strings and the number 21 to
''' its constructor.
''' </summary>
Public Class frmInsurance
    Inherits frmToDoScreen

    Public Sub New()
        MyBase.New("Insurance", 21, "Wedding Insurance", "insurance")
    End Sub
End Class
