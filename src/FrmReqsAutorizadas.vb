Public Class FrmReqsAutorizadas

End Class
