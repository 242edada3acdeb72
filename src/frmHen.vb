Public Class frmHen
    Inherits System.Windows.Forms.Form
End Class
