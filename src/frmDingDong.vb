Public Class frmDingDong
    Inherits System.Windows.Forms.Form
End Class
