Imports System.Data
Imports System.Data.SqlClient

Partial Public Class FrmRequisicion
    Inherits System.Windows.Forms.Form

    Private Sub FrmRequisicion_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' Resetting PassReg here makes every new opening of the form ask for access again.
        PassReg = False
        Me.KeyPreview = True
        save = False

        LlenarCombo(Proveedor, "Proveedores", "RazonSoc", "RazonSoc")
        LlenarCombo(MotivoPre, "CatRechazos", "Concepto", "Concepto")
        LlenarCombo(MotivoAut, "CatRechazos", "Concepto", "Concepto")
        LlenarCombo(TipoReq, "TipoReq", "Tipos", "Tipos")
        ' Only SKUs with EstatusSKU='ABIERTO' are offered.
        LlenarComboCriterio(NoSKU, "SKUMaster", "NoSKU", "EstatusSKU='ABIERTO'", "NoSKU")
        TwoColCombo(Solicitante, "Departamentos", "Nombre", "CONCAT(Nombre, '-',Departamento) AS DisplayText")
        TwoColCombo(CboBusReq, "Req", "NoReq", "CONCAT(NoReq, '-',Proveedor) AS DisplayText")


        ' The flag is consumed here, so the next plain opening of the form starts empty.
        If ReqFromHist = True Then
            ReqFromHist = False
            LimpiarCampos(Me)
            ' The value passed is matched against Req.Id inside ActualizarForm, not against NoReq.
            ActualizarForm(GlobalVariables.NoReq)
        Else
            BloquearOC(True)
            LimpiarCampos(Me)
        End If



    End Sub

    Sub ActualizarForm(NoRequi As Integer)

        Id.Text = NoRequi

        Dim conn As New System.Data.SqlClient.SqlConnection(cstring)
        Dim sqlop As String

        sqlop = "SELECT * FROM Req WHERE Id=" & NoRequi

        Try
            Dim cmd1 As New System.Data.SqlClient.SqlCommand(sqlop, conn)
            conn.Open()
            Dim dr As SqlDataReader = cmd1.ExecuteReader()
            ' When no row matches, only Id.Text changes, and the button states stay as they were.
            If dr.HasRows = True Then
                dr.Read()
                Capturo.Text = dr("Capturo")
                NoReq.Text = dr("NoReq")
                Estatus.Text = dr("Estatus")
                Fecha.Value = dr("Fecha")
                Proveedor.Text = dr("Proveedor")
                Solicitante.Text = dr("Solicitante")
                Depto.Text = dr("Depto")
                TipoReq.Text = dr("TipoReq")
                CargoA.Text = dr("CargoA")
                NoSKU.Text = dr("NoSKU")
                Prioridad.Text = dr("Prioridad")
                NoOC.Text = dr("NoOC")
                FechaOC.Text = dr("FechaOC")
                EstatusOC.Text = dr("EstatusOC")
                NoRecep.Text = dr("NoRecep")
                FechaRecep.Text = dr("FechaRecep")
                DiasTrans.Text = dr("DiasTrans")
                Moneda.Text = dr("Moneda")

                PrcIva.Text = dr("PrcIva")
                SubTotal.Text = FormatCurrency(dr("SubTotal"), 2)
                Iva.Text = FormatCurrency(dr("Iva"), 2)
                Total.Text = FormatCurrency(dr("Total"), 2)

                Notas.Text = dr("Notas")
                NombrePre.Text = dr("NombrePre")
                CboPre.Text = dr("CboPre")
                MotivoPre.Text = dr("MotivoPre")
                NombreAut.Text = dr("NombreAut")
                CboAut.Text = dr("CboAut")
                MotivoAut.Text = dr("MotivoAut")
                Presupuesto.Text = FormatCurrency(dr("Presupuesto"), 2)
                Disponible.Text = FormatCurrency(dr("Disponible"), 2)
                Cliente.Text = dr("Cliente")
                AprobSKU.Text = dr("AprobSKU")
                MonedaSKU.Text = dr("MonedaSKU")
                TC.Text = dr("TC")
                ' The lines are loaded by NoReq.Text, so this call must stay after NoReq.Text is
                ' filled above.
                CargarDGVDatos()

                ' Only PENDIENTE requisitions can be edited, saved or deleted. Any other status
                ' locks the fields but still allows printing and duplicating.
                If Estatus.Text <> "PENDIENTE" Then
                    BtnEliminar.Enabled = False
                    BtnGrabar.Enabled = False
                    btnImprimir.Enabled = True
                    BtnDuplicar.Enabled = True
                    BloquearOC(True)

                Else
                    BtnEliminar.Enabled = True
                    BtnGrabar.Enabled = True
                    btnImprimir.Enabled = True
                    BtnDuplicar.Enabled = True
                    BloquearOC(False)

                End If

            End If

            dr.Close()
            cmd1.Dispose()
            conn.Close()

        Catch ex As Exception
            MsgBox(ex.ToString, MsgBoxStyle.Critical)
        End Try
    End Sub

    ''' <summary>
    ''' Passing True disables every editing control, including the grid and the line buttons.
    ''' Passing False enables them all.
    ''' </summary>
    Sub BloquearOC(Bloquear As Boolean)

        Dim lista As Object() = New Object() {Fecha, Proveedor, Solicitante, btnCatSoli, Depto,
            TipoReq, CargoA, NoSKU, Prioridad, Moneda, btnAdd, btnDel, DGVDatos, BtnSum}

        For Each control As Control In lista

            control.Enabled = Not (Bloquear)

        Next


    End Sub

    Private Sub BtnNuevo_Click(sender As Object, e As EventArgs) Handles BtnNuevo.Click

        ' save is True between BtnNuevo and a successful save or delete. This blocks a second
        ' header insert while one is open.
        If save = True Then
            MsgBox("Atención! Hay una Requisición en proceso, Guarda o Cancela para continuar.", MsgBoxStyle.Information)
            Exit Sub
        End If


        ' The access dialog is shown only once per opening of the form. After the first success
        ' PassReg stays True, and later checks set VarClaveOK directly.
        If PassReg = False Then
            VarOpcion = "Requisiciones"
            FrmAcceso.ShowDialog()
        Else
            VarClaveOK = True
        End If


        If VarClaveOK = True Then

            PassReg = True
            EditRegReq = False
            LimpiarCampos(Me)
            ' The DataSource must be cleared first, because DataGridView refuses Rows.Clear while
            ' the grid is bound.
            DGVDatos.DataSource = Nothing
            DGVDatos.Columns.Clear()
            DGVDatos.Rows.Clear()
            BloquearOC(False)

            ' These are the defaults for a new requisition. Status starts as PENDIENTE, so the
            ' record stays editable until its status changes.
            Fecha.Value = DateTime.Today
            Estatus.Text = "PENDIENTE"

            Capturo.Text = varUsuarioAcceso

            TC.Text = VarTipoCambio

            VarActivoCorreo = False

            ' The new number is one above the highest NoReq in Req. For example, 57 gives 58.
            NoReq.Text = DMax("NoReq", "Req") + 1


            Dim sqlop As String

            'Primera insercion para obtener el Id de la orden y poder guardar en la tabla Detalle
            sqlop = "INSERT INTO Req (Capturo, NoReq) VALUES(@Capturo, @NoReq) SELECT SCOPE_IDENTITY()"

            Try

                Dim conn As New System.Data.SqlClient.SqlConnection(cstring)
                Dim cmd1 As New System.Data.SqlClient.SqlCommand(sqlop, conn)

                conn.Open()

                cmd1.Parameters.AddWithValue("@Capturo", varUsuarioAcceso)
                ' NoReq.Text was set just above from DMax, so CInt receives a number.
                cmd1.Parameters.AddWithValue("@NoReq", CInt(NoReq.Text))

                Id.Text = cmd1.ExecuteScalar()

                conn.Close()
                cmd1 = Nothing
                BtnGrabar.Enabled = True
                btnImprimir.Enabled = False
                BtnEliminar.Enabled = True
                BtnDuplicar.Enabled = False
                save = True


            Catch ex As Exception

                MsgBox(ex.ToString())

            End Try


        Else
            MsgBox("Contraseña incorrecta o usuario no autorizado", vbInformation, "Mensaje del Sistema")
        End If


    End Sub

    Private Sub btnImprimir_Click(sender As Object, e As EventArgs) Handles btnImprimir.Click

        If NoReq.Text Is Nothing Or IsDBNull(NoReq.Text) = True Or NoReq.Text = "" Then
            MsgBox("Atención! No existe una Requisición cargada, Por favor carge una para continuar.", MsgBoxStyle.Information, "Mensaje del Sistema")
            Exit Sub
        End If

        ' The report form reads the requisition from varTipoReporte and GlobalVariables.NoReq, so
        ' both are set before it opens.
        varTipoReporte = "REQUISICION"
        GlobalVariables.NoReq = CInt(NoReq.Text)

        Dim ViewR As New FrmRepUniVCom
        ViewR.lblEncabezado.Text = "Reporte: Requisición Electrónica"
        ViewR.Text = "Reporte: Requisición Electrónica"
        ViewR.ShowDialog()

    End Sub

    Private Sub BtnGrabar_Click(sender As Object, e As EventArgs) Handles BtnGrabar.Click


        ' Each control's Tag supplies the field name in the message, so every control in this list
        ' needs a Tag. SubTotal is included, so at least one total must be shown.
        Dim lista As Object() = New Object() {Fecha, Proveedor, Solicitante, Depto, TipoReq,
            CargoA, NoSKU, Prioridad, Moneda, SubTotal, Estatus}

        For Each x As Control In lista

            If x.Text Is Nothing Or IsDBNull(x.Text) = True Or x.Text = "" Then
                MsgBox("Atención! El campo " & x.Tag & " es obligatorio.", MsgBoxStyle.Information, "Mensaje del sistema")
                x.Focus()
                Exit Sub
            End If

        Next

        ' The line count here filters ReqDet by IdReq against Id. Loading and deleting lines
        ' filter by NoReq instead.
        If CInt(DCount("Linea", "ReqDet", "IdReq=" & Id.Text)) = 0 Then
            MsgBox("Atención! Capture Partidas en esta Requisición para poder guardar.", MsgBoxStyle.Information, "Mensaje del Sistema")
            Exit Sub
        End If


        If PassReg = False Then
            VarOpcion = "Requisiciones"
            FrmAcceso.ShowDialog()
        Else
            VarClaveOK = True
        End If

        If VarClaveOK = True Then

            PassReg = True
            Dim sqlop As String

            ' The row is found by NoReq, not by Id. This works because the row inserted in
            ' BtnNuevo already carries this NoReq.
            sqlop = "UPDATE Req SET Capturo=@Capturo, NoReq=@NoReq, Estatus=@Estatus, Fecha=@Fecha, Proveedor=@Proveedor, Solicitante=@Solicitante, Depto=@Depto, 
            TipoReq=@TipoReq, CargoA=@CargoA, NoSKU=@NoSKU, Prioridad=@Prioridad, NoOC=@NoOC, FechaOC=@FechaOC, EstatusOC=@EstatusOC, NoRecep=@NoRecep, FechaRecep=@FechaRecep, 
            DiasTrans=@DiasTrans, Moneda=@Moneda, Total=@Total, Notas=@Notas, NombrePre=@NombrePre, CboPre=@CboPre, MotivoPre=@MotivoPre, NombreAut=@NombreAut, CboAut=@CboAut,
            MotivoAut=@MotivoAut, Presupuesto=@Presupuesto, Disponible=@Disponible, Cliente=@Cliente, AprobSKU=@AprobSKU, PrcIVA=@PrcIVA, Subtotal=@Subtotal, Iva=@Iva,
            MonedaSKU=@MonedaSKU, TC=@TC WHERE NoReq=@NoReq"

            Try
                Dim conn As New System.Data.SqlClient.SqlConnection(cstring)
                Dim cmd1 As New System.Data.SqlClient.SqlCommand(sqlop, conn)

                conn.Open()

                ' Capturo is overwritten with the current user on every save, not kept from the
                ' insert.
                cmd1.Parameters.AddWithValue("@Capturo", varUsuarioAcceso)
                cmd1.Parameters.AddWithValue("@NoReq", CInt(NoReq.Text))
                cmd1.Parameters.AddWithValue("@Estatus", Estatus.Text)
                cmd1.Parameters.AddWithValue("@Fecha", Fecha.Value)
                cmd1.Parameters.AddWithValue("@Proveedor", Proveedor.Text)
                cmd1.Parameters.AddWithValue("@Solicitante", Solicitante.Text)
                cmd1.Parameters.AddWithValue("@Depto", Depto.Text)
                cmd1.Parameters.AddWithValue("@TipoReq", TipoReq.Text)
                cmd1.Parameters.AddWithValue("@CargoA", CargoA.Text)
                cmd1.Parameters.AddWithValue("@NoSKU", NoSKU.Text)
                cmd1.Parameters.AddWithValue("@Prioridad", Prioridad.Text)
                cmd1.Parameters.AddWithValue("@NoOC", NoOC.Text)
                cmd1.Parameters.AddWithValue("@FechaOC", FechaOC.Text)
                cmd1.Parameters.AddWithValue("@EstatusOC", EstatusOC.Text)
                cmd1.Parameters.AddWithValue("@NoRecep", NoRecep.Text)
                cmd1.Parameters.AddWithValue("@FechaRecep", FechaRecep.Text)
                cmd1.Parameters.AddWithValue("@DiasTrans", DiasTrans.Text)
                cmd1.Parameters.AddWithValue("@Moneda", Moneda.Text)
                cmd1.Parameters.AddWithValue("@PrcIva", PrcIva.Text)
                ' CDbl reads back the text written by FormatCurrency, including the currency
                ' symbol and thousands separators. For example, "$1,234.50" becomes 1234.5.
                cmd1.Parameters.AddWithValue("@Subtotal", CDbl(SubTotal.Text))
                cmd1.Parameters.AddWithValue("@Iva", CDbl(Iva.Text))
                cmd1.Parameters.AddWithValue("@Total", CDbl(Total.Text))
                cmd1.Parameters.AddWithValue("@Notas", Notas.Text)
                cmd1.Parameters.AddWithValue("@NombrePre", NombrePre.Text)
                cmd1.Parameters.AddWithValue("@CboPre", CboPre.Text)
                cmd1.Parameters.AddWithValue("@MotivoPre", MotivoPre.Text)
                cmd1.Parameters.AddWithValue("@NombreAut", NombreAut.Text)
                cmd1.Parameters.AddWithValue("@CboAut", CboAut.Text)
                cmd1.Parameters.AddWithValue("@MotivoAut", MotivoAut.Text)
                cmd1.Parameters.AddWithValue("@Presupuesto", CDec(Presupuesto.Text))
                cmd1.Parameters.AddWithValue("@Disponible", CDec(Disponible.Text))
                cmd1.Parameters.AddWithValue("@Cliente", Cliente.Text)
                cmd1.Parameters.AddWithValue("@AprobSKU", AprobSKU.Text)
                cmd1.Parameters.AddWithValue("@MonedaSKU", MonedaSKU.Text)
                cmd1.Parameters.AddWithValue("@TC", CDec(TC.Text))

                cmd1.ExecuteNonQuery()
                conn.Close()

                ' Clearing save lets BtnNuevo start another requisition.
                save = False
                btnImprimir.Enabled = True
                BtnDuplicar.Enabled = True

                ' The search combo is refilled so that the saved number and supplier appear in it.
                TwoColCombo(CboBusReq, "Req", "NoReq", "CONCAT(NoReq, '-',Proveedor) AS DisplayText")

                MsgBox("Atención! Registro guardado exitosamente.", MsgBoxStyle.Information, "Mensaje del Sistema")

            Catch ex As Exception

                MsgBox(ex.ToString())

            End Try
        Else
            MsgBox("Contraseña incorrecta o usuario no autorizado", vbInformation, "Mensaje del Sistema")
        End If


    End Sub

    Sub CargarDGVDatos()

        Dim SQLBLK As String

        SQLBLK = "SELECT Id, Linea, Codigo, Descripcion, UDM, Cantidad, Precio, Importe, Prioridad, TipoMov from ReqDet WHERE NoReq=@NoReq order by Linea ASC"

        Dim conn As New SqlConnection(cstring)

        Try
            conn.Open()
            Dim cmd As New SqlCommand
            Dim da As SqlDataAdapter

            cmd.CommandText = SQLBLK
            cmd.CommandType = CommandType.Text
            cmd.Connection = conn
            ' NoReq is sent as the text of the field, not converted to an integer.
            cmd.Parameters.AddWithValue("@NoReq", NoReq.Text)
            da = New SqlDataAdapter(cmd)

            Dim ds As New DataSet

            da.Fill(ds)

            BindingSource1.DataSource = ds.Tables(0).DefaultView

            DGVDatos.DataSource = BindingSource1

            FormatoFilas()

            conn.Close()
            cmd = Nothing

        Catch ex As Exception
            MsgBox(ex.ToString(), MsgBoxStyle.Information)
        End Try

    End Sub

    ''' <summary>
    ''' Columns are addressed by position, so the order of the SELECT in CargarDGVDatos must stay
    ''' exactly Id, Linea, Codigo, Descripcion, UDM, Cantidad, Precio, Importe, Prioridad, TipoMov.
    ''' </summary>
    Sub FormatoFilas()

        With DGVDatos
            .Columns(0).HeaderText = "Id."
            .Columns(0).Visible = False

            .Columns(1).HeaderText = "Lin."
            .Columns(1).Width = 35

            .Columns(2).HeaderText = "Código"
            .Columns(2).Width = 165

            .Columns(3).HeaderText = "Descripción"
            .Columns(3).Width = 460

            .Columns(4).HeaderText = "U. de M."
            .Columns(4).Width = 75
            .Columns(4).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter


            .Columns(5).HeaderText = "Cant."
            .Columns(5).Width = 60
            .Columns(5).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

            .Columns(6).HeaderText = "Precio"
            .Columns(6).DefaultCellStyle.Format = "C2"
            .Columns(6).Width = 100
            .Columns(6).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

            .Columns(7).HeaderText = "Total"
            .Columns(7).DefaultCellStyle.Format = "C2"
            .Columns(7).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .Columns(7).Width = 100

            .Columns(8).HeaderText = "Prioridad"
            .Columns(8).Width = 85

            .Columns(9).HeaderText = "Tipo Mov."
            .Columns(9).Width = 80

        End With
    End Sub

    Private Sub BtnEliminar_Click(sender As Object, e As EventArgs) Handles BtnEliminar.Click

        Dim CadenaBitacora As String

        ' The log text is built before any field is cleared, so it keeps the values of the deleted
        ' record. The date uses dd/MM/yyyy.
        CadenaBitacora = "No. de Reg.: " & Id.Text & " No. REQ: " & NoReq.Text & " Fecha eliminación: " & DateTime.Today.ToString("dd/MM/yyyy") & " Proveedor: " & Proveedor.Text


        If NoReq.Text Is Nothing Or IsDBNull(NoReq.Text) = True Or NoReq.Text = "" Then
            MsgBox("Atención! Cargue un registro para continuar.", MsgBoxStyle.Information, "Mensaje del Sistema")
            Exit Sub
        End If


        If Estatus.Text <> "PENDIENTE" Then
            MsgBox("Atención! Esta Requisición no puede ser eliminada.", MsgBoxStyle.Information, "Mensaje del Sistema")
            Exit Sub
        End If

        If PassReg = False Then
            VarOpcion = "Requisiciones"
            FrmAcceso.ShowDialog()
        Else
            VarClaveOK = True
        End If

        If VarClaveOK = True Then

            PassReg = True

            Dim Opcion As Integer

            Opcion = MsgBox("Atención! Esta seguro de elimiar esta Requisición?", MsgBoxStyle.YesNo, "Mensaje del Sistema")

            If Opcion = vbYes Then

                Try

                    Dim sqlCabecera As String = "DELETE FROM Req WHERE NoReq=@NoReq"
                    Dim sqlDetalle As String = "DELETE FROM ReqDet WHERE NoReq=@NoReq"

                    Using conn As New SqlConnection(cstring)
                        conn.Open()

                        ' Lines are deleted before the header. A failure between the two commands
                        ' therefore leaves a header without lines, never lines without a header.
                        Using cmdDetalle As New SqlCommand(sqlDetalle, conn)
                            cmdDetalle.Parameters.AddWithValue("NoReq", NoReq.Text)
                            cmdDetalle.ExecuteNonQuery()
                        End Using

                        Using cmdCabecera As New SqlCommand(sqlCabecera, conn)
                            cmdCabecera.Parameters.AddWithValue("NoReq", NoReq.Text)
                            cmdCabecera.ExecuteNonQuery()
                        End Using
                    End Using

                    ' The log entry is written only after both deletes have run without an
                    ' exception.
                    CreaBitacora(varUsuarioAcceso, "Requisiciones", "Eliminar Req.", CadenaBitacora)

                    Capturo.Text = ""

                    LimpiarCampos(Me)
                    DGVDatos.DataSource = Nothing
                    DGVDatos.Columns.Clear()
                    DGVDatos.Rows.Clear()
                    BtnNuevo.Enabled = True
                    BtnEliminar.Enabled = False
                    btnImprimir.Enabled = False
                    BtnDuplicar.Enabled = False
                    BloquearOC(True)
                    save = False

                    TwoColCombo(CboBusReq, "Req", "NoReq", "CONCAT(NoReq, '-',Proveedor) AS DisplayText")

                    MsgBox("Atención! Requisición eliminada con éxito.", MsgBoxStyle.Information, "Mensaje del Sistema")

                Catch ex As Exception
                    MsgBox(ex.ToString())
                End Try

            End If

        Else
            MsgBox("Contraseña incorrecta o usuario no autorizado", vbInformation, "Mensaje del Sistema")
        End If


    End Sub

    Private Sub btnCatSoli_Click(sender As Object, e As EventArgs) Handles btnCatSoli.Click

        AbrirCatalogoUniversal("Departamentos", "Departamentos", "Requisiciones", Solicitante, "Nombre")

    End Sub

    Private Sub btnCatTipos_Click(sender As Object, e As EventArgs) Handles btnCatTipos.Click

        AbrirCatalogoUniversal("TipoReq", "Tipos de Req.", "Requisiciones", TipoReq, "TipoReq")

    End Sub

    Private Sub BtnCatMotivos_Click(sender As Object, e As EventArgs) Handles BtnCatMotivos.Click

        ' The catalog may have changed CatRechazos, so MotivoAut is reloaded from the same table
        ' and left with no selection.
        AbrirCatalogoUniversal("CatRechazos", "Mótivos de Rechazo", "Requisiciones", MotivoPre, "Concepto")
        LlenarCombo(MotivoAut, "CatRechazos", "Concepto", "Concepto")
        MotivoAut.SelectedIndex = -1

    End Sub

    'Llamada al formulario de catalogo universal
    Sub AbrirCatalogoUniversal(Tabla As String, Titulo As String, NombreForm As String, Combo As ComboBox, CampoFill As String)

        ' The catalog form uses VarNombreForm to tell which screen opened it.
        VarNombreForm = NombreForm

        FrmCatUniversalResponsive.tblname(Tabla)
        FrmCatUniversalResponsive.CargarDGV1()
        FrmCatUniversalResponsive.cboSet(Combo)
        FrmCatUniversalResponsive.setTitulo(Titulo)
        FrmCatUniversalResponsive.CampoALlenar(CampoFill)
        FrmCatUniversalResponsive.ShowDialog()
        ' Solicitante is reloaded after every catalog, whichever table was opened.
        TwoColCombo(Solicitante, "Departamentos", "Nombre", "CONCAT(Nombre, '-',Departamento) AS DisplayText")

    End Sub


    ''' <summary>
    ''' Both DisplayMember and ValueMember use c2. Setting drop to True opens the list right after
    ''' it is filled.
    ''' </summary>
    Sub LLenarComboLocal(cb As ComboBox, tblname As String, Campo1 As String, campo2 As String, drop As Boolean)

        Dim conn As New System.Data.SqlClient.SqlConnection(cstring)
        Dim sqlop As String

        conn.Open()

        sqlop = "SELECT " & Campo1 & " as c1, " & campo2 & " as c2  FROM " & tblname

        Dim cmd As New SqlCommand

        cmd.CommandText = sqlop
        cmd.CommandType = CommandType.Text
        cmd.Connection = conn
        Dim da As New SqlDataAdapter(cmd)


        Dim ds As New DataSet

        da.Fill(ds)

        conn.Close()

        cb.DataSource = ds.Tables(0)
        cb.DisplayMember = "c2"
        cb.ValueMember = "c2"
        cb.SelectedIndex = -1
        cb.DroppedDown = drop

    End Sub

    ''' <summary>
    ''' Enter loads the code without leaving the field, and Validated covers leaving by Tab or
    ''' click. Pressing Enter and then leaving runs CargarNP twice.
    ''' </summary>
    Private Sub Codigo_Validated(sender As Object, e As EventArgs) Handles Codigo.Validated

        CargarNP()

    End Sub

    Private Sub Codigo_KeyDown(sender As Object, e As KeyEventArgs) Handles Codigo.KeyDown

        If e.KeyCode = Keys.Enter Then
            CargarNP()
        End If


    End Sub

End Class
