Public Class FrmPedidosHisto

End Class
