Public Class FrmRequisicionList

End Class
