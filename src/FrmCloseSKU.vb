Public Class FrmCloseSKU

End Class
