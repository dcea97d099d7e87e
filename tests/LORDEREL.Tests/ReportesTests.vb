Imports System.IO
Imports System.Reflection
Imports Microsoft.Reporting.WinForms

''' <summary>
''' The report forms, opened with the globals their callers set: each shows the rows the test
''' inserted, and each CreaPDF* writes the file the mail attaches (Render gives text here).
''' </summary>
Public Class ReportesTests

    ''' <summary>
    ''' Today in ISO form, used in the SQL literals and in BETWEEN criteria with the same day at
    ''' both ends, so only rows dated today fall in range.
    ''' </summary>
    Private ReadOnly Hoy As String = Date.Today.ToString("yyyy-MM-dd")

    Public Sub New()
        Entorno.Iniciar()
    End Sub

    ''' <summary>Shows the report form (its Load builds the report) and hides it again, as the
    ''' callers that make a PDF do; returns the text of its viewer. Closes it unless a PDF follows.</summary>
    Private Shared Function Ver(Frm As Form, Optional Cerrar As Boolean = True) As String
        ' The helper wraps Show and Hide, so any message box raised while Load builds the report
        ' is recorded and fails the Empty check.
        Using d As New Dialogos
            Frm.Show()
            Frm.Hide()
            Assert.Empty(d.Mensajes)
        End Using
        Dim Texto = Frm.Controls("RPVDatos").Controls(0).Text
        ' Forms kept open are the ones a CreaPDF call still needs; the caller's Using disposes
        ' them.
        If Cerrar Then Frm.Dispose()
        Return Texto
    End Function

    ''' <summary>The file's text; the file is deleted so that the next run must write it again.</summary>
    Private Shared Function Leer(Archivo As String) As String
        Assert.True(File.Exists(Archivo), Archivo)
        Dim Texto = File.ReadAllText(Archivo)
        File.Delete(Archivo)
        Return Texto
    End Function

    <Fact>
    Public Sub CuentasXPagar()
        ' Two documents dated today, one unpaid and one paid with a payment date, so each report
        ' can be checked for which of them it includes.
        QryInsUpDel("INSERT INTO CxPag (NoDoc, Fecha, FechaProg, Proveedor, Moneda, TotalDoc, Pagado) VALUES (7101, '" & Hoy & "', '" & Hoy & "', 'PROV RPT POR PAGAR', 'PESOS - MXN', 1500, 0)")
        QryInsUpDel("INSERT INTO CxPag (NoDoc, Fecha, FechaProg, Proveedor, Moneda, TotalDoc, Pagado, FechaPago) VALUES (7102, '" & Hoy & "', '" & Hoy & "', 'PROV RPT PAGADO', 'PESOS - MXN', 800, 1, '" & Hoy & "')")
        Dim PorFecha = " Proveedor like '%PROV RPT%' AND Fecha BETWEEN '" & Hoy & "' AND '" & Hoy & "'"
        Dim PorPago = "FechaPago BETWEEN '" & Hoy & "' AND '" & Hoy & "'"

        ' The contra-receipt report reads the document number, the amount in words and the NoDoc
        ' text of FrmContraRec's default instance. That instance is cleared after use so it does
        ' not carry into other tests.
        varTipoReporte = "CONTRA RECIBOS" : NoDoc = 7101 : MonedaTexto = "MIL QUINIENTOS PESOS 00/100 M.N."
        Global.LORDEREL.My.MyProject.Forms.FrmContraRec.NoDoc.Text = "7101"
        Using f As New FrmRepUniVCxP
            Dim Texto = Ver(f, False)
            Assert.Contains("PROV RPT POR PAGAR", Texto)
            Assert.Contains("MonedaTexto: MIL QUINIENTOS PESOS", Texto)
            ' The PDF is written from the same open form, and its file name carries the document
            ' number.
            f.CreaPDFContraRec()
            Assert.Contains("PROV RPT POR PAGAR", Leer("C:/LORDEREL/PDFs/CR-7101.pdf"))
        End Using
        Global.LORDEREL.My.MyProject.Forms.FrmContraRec = Nothing

        ' Listing by document date takes both rows.
        varTipoReporte = "POR PAGAR LIST" : varCriterioConsulta = PorFecha
        Dim Lista = Ver(New FrmRepUniVCxP)
        Assert.Contains("PROV RPT POR PAGAR", Lista)
        Assert.Contains("PROV RPT PAGADO", Lista)

        ' Only unpaid documents scheduled up to today are listed, so the paid one is left out.
        varTipoReporte = "DOCS A PAGAR" : varCriterioConsulta = " Pagado=0 And CAST(FechaProg As Date) <= CAST(GETDATE() As Date) ORDER BY NoDoc DESC"
        Dim APagar = Ver(New FrmRepUniVCxP)
        Assert.Contains("PROV RPT POR PAGAR", APagar)
        Assert.DoesNotContain("PROV RPT PAGADO", APagar)

        ' Filtered on payment date, so the paid document is listed.
        varTipoReporte = "EGRESOS-DEPTO" : varCriterioConsulta = PorPago
        Assert.Contains("PROV RPT PAGADO", Ver(New FrmRepUniVCxP))

        varTipoReporte = "CONTRAREC-LIST" : varCriterioConsulta = PorFecha
        Assert.Contains("PROV RPT POR PAGAR", Ver(New FrmRepUniHCxP))

        varTipoReporte = "EGRESOS" : varCriterioConsulta = PorPago
        Dim Egresos = Ver(New FrmRepUniHCxP)
        Assert.Contains("PROV RPT PAGADO", Egresos)
        Assert.Contains("Desde: ", Egresos)
        ' Leaves FrmGastosGral's default instance empty for the next test.
        Global.LORDEREL.My.MyProject.Forms.FrmGastosGral = Nothing
    End Sub

    <Fact>
    Public Sub Manufactura()
        QryInsUpDel("INSERT INTO SKUMaster (NoReg, Fecha, FechaEnt, Cliente, NoSKU, TipoSKU) VALUES (7201, '" & Hoy & "', '" & Hoy & "', 'CLIENTE RPT', 'INS-7201', 'INSTALACIONES')")
        QryInsUpDel("INSERT INTO SKUDetalle (IdSKU, NoRegSKU, Linea, Codigo, Descripcion, Cantidad) VALUES (0, 7201, 1, 'PZ-1', 'PIEZA RPT 7201', 3)")
        QryInsUpDel("INSERT INTO Clientes (RazonSoc, Ciudad) VALUES ('CLIENTE RPT CATALOGO', 'SALTILLO')")

        ' The SKU report finds its record through NoRegSKU and the SKU number shown in FrmSKUs,
        ' which also names the PDF.
        varTipoReporte = "SKU" : NoRegSKU = 7201
        Global.LORDEREL.My.MyProject.Forms.FrmSKUs.NoSKU.Text = "INS-7201"
        Using f As New frmRepUniVMan
            Dim Texto = Ver(f, False)
            Assert.Contains("INS-7201", Texto)
            Assert.Contains("PIEZA RPT 7201", Texto)
            f.CreaPDFSKU()
            ' This PDF goes to a different folder from the others, so the path here must match it.
            Assert.Contains("PIEZA RPT 7201", Leer("C:/LANSANOR-ERP/PDFs/SKU-INS-7201.pdf"))
        End Using
        Global.LORDEREL.My.MyProject.Forms.FrmSKUs = Nothing

        varTipoReporte = "SKU-LIST" : varCriterioConsulta = "Fecha BETWEEN '" & Hoy & "' AND '" & Hoy & "'"
        Assert.Contains("INS-7201", Ver(New frmRepUniHMan))

        ' The customer catalogue listing uses varReporteConsulta rather than a date criterion.
        varTipoReporte = "Clientes" : varReporteConsulta = 0
        Assert.Contains("CLIENTE RPT CATALOGO", Ver(New frmRepUniHMan))
    End Sub

    <Fact>
    Public Sub Compras()
        Const Prov = "SUMINISTROS INDUSTRIALES DEMO SA DE CV"
        QryInsUpDel("INSERT INTO Req (NoReq, Fecha, Proveedor, Estatus) VALUES (7301, '" & Hoy & "', '" & Prov & "', 'PENDIENTE')")
        QryInsUpDel("INSERT INTO ReqDet (IdReq, NoReq, Linea, Codigo, Descripcion, Cantidad) VALUES (0, 7301, 1, 'VAL-1', 'VALVULA RPT 7301', 2)")
        QryInsUpDel("INSERT INTO Pedidos (NoPedido, Fecha, FechaEnt, Proveedor, EnviarA, Estatus) VALUES (7302, '" & Hoy & "', '" & Hoy & "', '" & Prov & "', 'COMPRAS USA', 'ABIERTA')")
        QryInsUpDel("INSERT INTO PedidosDet (IdPedido, NoPedido, Linea, Codigo, Descripcion, Cantidad) VALUES (0, 7302, 1, 'BR-1', 'BROCA RPT 7302', 5)")

        ' The requisition report and the quote request below both read requisition 7301, set once
        ' here.
        varTipoReporte = "REQUISICION" : GlobalVariables.NoReq = 7301
        Using f As New FrmRepUniVCom
            Dim Texto = Ver(f, False)
            Assert.StartsWith("Requisición", Texto)
            Assert.Contains("VALVULA RPT 7301", Texto)
            f.CreaPDFReq()
            Assert.Contains("VALVULA RPT 7301", Leer("C:/LORDEREL/PDFs/Requisición-7301.pdf"))
        End Using

        varTipoReporte = "COTIZACION"
        Using f As New FrmRepUniVCom
            Dim Texto = Ver(f, False)
            Assert.Contains("VALVULA RPT 7301", Texto)
            ' The supplier's mail is not inserted by this test; it comes from that supplier's
            ' catalogue row, which must already exist in the environment.
            Assert.Contains("ventas.suministros@lorderel.local", Texto)
            f.CreaPDFSolCotizacion()
            Assert.Contains("ventas.suministros@lorderel.local", Leer("C:/LORDEREL/PDFs/Solicitud-7301.pdf"))
        End Using

        varTipoReporte = "ORDEN DE COMPRA" : NoOCP = 7302 : VarComprador = "COMPRAS USA" : VarNombreProv = Prov
        ' VarFormatoReporte alone switches the layout: MEXICO gives a heading starting Orden de
        ' Compra, USA one starting Purchase Order.
        VarFormatoReporte = "MEXICO"
        Assert.StartsWith("Orden de Compra", Ver(New FrmRepUniVCom))
        VarFormatoReporte = "USA"
        Using f As New FrmRepUniVCom
            Dim Texto = Ver(f, False)
            Assert.StartsWith("Purchase Order", Texto)
            Assert.Contains("BROCA RPT 7302", Texto)
            Assert.Contains("FENLEVEX LLC", Texto)
            f.CreaPDFOC()
            ' The file name is the order number followed by the supplier's first word.
            Assert.Contains("BROCA RPT 7302", Leer("C:/LORDEREL/PDFs/OrdenC-7302SUMINISTROS.pdf"))
        End Using
    End Sub

    <Fact>
    Public Sub DataSetSinSuNombreSeRechaza()
        ' No rows exist for this number; the report still builds without a message, which Ver
        ' checks.
        varTipoReporte = "REQUISICION" : GlobalVariables.NoReq = 7399
        Using f As New FrmRepUniVCom
            Ver(f, False)
            ' The second data source is renamed away from the name the report definition asks for.
            ' The refreshed viewer names the missing DsReqDet, rendering throws, and no PDF is
            ' left behind.
            f.RPVDatos.LocalReport.DataSources(1).Name = "DsDetalle"
            f.RPVDatos.RefreshReport()
            Assert.Contains("'DsReqDet'", f.RPVDatos.Controls(0).Text)
            Assert.Throws(Of LocalProcessingException)(Sub() f.CreaPDFReq())
        End Using
        Assert.False(File.Exists("C:/LORDEREL/PDFs/Requisición-7399.pdf"))
    End Sub

    <Fact>
    Public Sub GastosExportaAExcel()
        QryInsUpDel("INSERT INTO CxPag (NoDoc, Fecha, FechaProg, Proveedor, Pagado, FechaPago) VALUES (7401, '" & Hoy & "', '" & Hoy & "', 'PROV RPT EXCEL', 1, '" & Hoy & "')")
        Dim Archivo = Path.GetFullPath("Egresos-prueba.xlsx")
        ' Removed first, so a file from an earlier run cannot satisfy the final check.
        File.Delete(Archivo)
        ' Mono's SaveFileDialog is a CommonDialog+DialogForm: type the name and press Save.
        Dim Reloj As New Timer With {.Interval = 100}
        AddHandler Reloj.Tick, Sub()
                                   Dim Dialogo = Application.OpenForms.Cast(Of Form)().FirstOrDefault(Function(x) x.GetType().Name = "DialogForm" AndAlso x.Visible)
                                   If Dialogo Is Nothing Then Exit Sub
                                   ' Stopped before acting, so a later tick cannot reach the
                                   ' dialog while it closes.
                                   Reloj.Stop()
                                   Dim Privado = BindingFlags.NonPublic Or BindingFlags.Instance
                                   ' The window found is the dialog's form. Its private owner
                                   ' field leads to the FileDialog, whose private name box and
                                   ' Save handler are then used through reflection.
                                   Dim Guardar = Dialogo.GetType().GetField("owner", Privado).GetValue(Dialogo)
                                   CType(GetType(FileDialog).GetField("fileNameComboBox", Privado).GetValue(Guardar), ComboBox).Text = Archivo
                                   GetType(FileDialog).GetMethod("OnClickOpenSaveButton", Privado).Invoke(Guardar, {Nothing, EventArgs.Empty})
                               End Sub
        Using f As New FrmGastosGral, d As New Dialogos
            f.Show()
            Reloj.Start()
            f.btnEditar.PerformClick()
        End Using
        Reloj.Dispose()
        ' The exported file must contain the paid document's supplier.
        Assert.Contains("PROV RPT EXCEL", Leer(Archivo))
    End Sub

End Class
