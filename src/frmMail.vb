Public Class frmMail

End Class
