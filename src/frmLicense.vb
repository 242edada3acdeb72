''' <summary>
''' Reuses frmToDoScreen for the marriage license by passing three fixed strings and the number 20
''' to its constructor.
''' </summary>
Public Class frmLicense
    Inherits frmToDoScreen

    Public Sub New()
        MyBase.New("License", 20, "Marriage License", "license")
    End Sub
End Class
