Public Class FrmOpenSKU

End Class
