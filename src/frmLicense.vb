Public Class frmLicense
    Inherits System.Windows.Forms.Form
End Class
