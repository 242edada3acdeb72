Public Class frmDinner
    Inherits System.Windows.Forms.Form
End Class
