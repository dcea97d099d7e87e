Public Class FrmMailAviso

End Class
