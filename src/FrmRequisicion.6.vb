Imports System.Data.Sql
Imports System.Data.SqlClient

Partial Public Class FrmRequisicion
    Inherits System.Windows.Forms.Form

    Private Sub BtnDuplicar_Click(sender As Object, e As EventArgs) Handles BtnDuplicar.Click
        If PassReg = False Then
            GlobalVariables.VarOpcion = "Requisiciones" : FrmAcceso.ShowDialog() 'Abre Ventana de capturo de clave de acceso
        Else
            ' Forces the flag the next check reads, because the dialog that normally sets it is
            ' skipped on this path.
            GlobalVariables.VarClaveOK = True
        End If
        If GlobalVariables.VarClaveOK = True Then
            PassReg = True
            ' Id.Text must hold the Id of a loaded requisition; CInt throws on empty or
            ' non-numeric text.
            Dim origID As Integer = CInt(Id.Text)
            Dim cstring As String = GlobalVariables.cstring
            Dim newID As Integer
            Dim newNoReq As Integer

            ' New NoReq is MAX(NoReq)+1, or 1 when Req is empty. The copy is reset to PENDIENTE
            ' and recorded under the current user. Its lines get the new Req Id from
            ' SCOPE_IDENTITY and the same new NoReq. The final SELECT returns both numbers to the
            ' caller.
            Dim consulta As String = "
            DECLARE @NewReqID INT,
                    @NewNoReq INT;
            
            BEGIN TRANSACTION;
            
            -- 1) Calcula el nuevo NoReq
            SET @NewNoReq = (SELECT ISNULL(MAX(NoReq),0) + 1 FROM Req);
            
            -- 2) Inserta maestro usando NoReq calculado
            INSERT INTO Req
            (
                NoReq,
                Capturo,
                Estatus,
                Fecha,
                Proveedor,
                Solicitante,
                Depto,
                TipoReq,
                CargoA,
                NoSKU,
                Presupuesto,
                Disponible,
                Cliente,
                MonedaSKU,
                Prioridad,
                Moneda,
                SubTotal,
                PrcIVA,
                Iva,
                Total,
                TC,
                Notas
            )
            SELECT
                @NewNoReq,
                @UsuarioAcceso,
                'PENDIENTE',
                Fecha,
                Proveedor,
                Solicitante,
                Depto,
                TipoReq,
                CargoA,
                NoSKU,
                Presupuesto,
                Disponible,
                Cliente,
                MonedaSKU,
                Prioridad,
                Moneda,
                SubTotal,
                PrcIVA,
                Iva,
                Total,
                TC,
                Notas
            FROM Req
            WHERE Id = @OrigID;
            
            SET @NewReqID = SCOPE_IDENTITY();
            
            -- 3) Inserta detalle usando el nuevo ReqID y el mismo NoReq
            INSERT INTO ReqDet
            (
                IdReq,
                NoReq,         
                Linea,
                Codigo,
                Descripcion,
                UDM,
                Cantidad,
                Precio,
                Importe,
                Prioridad,
                TipoMov
            )
            SELECT
                @NewReqID,
                @NewNoReq,     
                Linea,
                Codigo,
                Descripcion,
                UDM,
                Cantidad,
                Precio,
                Importe,
                Prioridad,
                TipoMov
            FROM ReqDet
            WHERE IdReq = @OrigID;
            
            COMMIT TRANSACTION;
            
            SELECT @NewReqID AS NewReqID, @NewNoReq AS NewNoReq;
            "

            Using cnn As New SqlConnection(cstring)
                Using cmd As New SqlCommand(consulta, cnn)
                    cmd.Parameters.AddWithValue("@OrigID", origID)
                    cmd.Parameters.AddWithValue("@UsuarioAcceso", GlobalVariables.varUsuarioAcceso)

                    cnn.Open()
                    Using tbl As SqlDataReader = cmd.ExecuteReader
                        If tbl.Read Then
                            newID = Convert.ToInt32(tbl("NewReqID"))
                            newNoReq = Convert.ToInt32(tbl("NewNoReq"))
                        End If
                    End Using
                End Using
            End Using
            ' newID stays 0 when the batch returns no row, which shows the failure message.
            If newID > 0 Then
                MessageBox.Show("Atención! Requisición duplicada con éxito, ID: " & newNoReq & "", "Mensaje del Sistema", MessageBoxButtons.OK, MessageBoxIcon.Information)
                ' Reloads the form by the new NoReq, not by the new Id, so the fields below refer
                ' to the copy.
                CargaForm(newNoReq)
                TC.Text = GlobalVariables.VarTipoCambio
                ' Budget, available amount and currency are read again from SKUMaster for the
                ' copy's SKU rather than kept from the original row. Single quotes are doubled for
                ' the SQL literal.
                Dim DispoSKU As Double = DLookupNum("Presupuesto", "SKUMaster", "NoSKU='" & NoSKU.Text.Replace("'", "''") & "'")
                Dim DispoDispo As Double = DLookupNum("Disponible", "SKUMaster", "NoSKU='" & NoSKU.Text.Replace("'", "''") & "'")
                Dim DispoMoneda As String = DLookup("MonedaSKU", "SKUMaster", "NoSKU='" & NoSKU.Text.Replace("'", "''") & "'")
                Presupuesto.Text = DispoSKU.ToString("C2")
                Disponible.Text = DispoDispo.ToString("C2")
                ' Any other currency text leaves MonedaSKU as it was.
                If DispoMoneda = "PESOS - MXN" Then
                    MonedaSKU.Text = "MXN"
                ElseIf DispoMoneda = "DOLAR - USD" Then
                    MonedaSKU.Text = "USD"
                End If
                ' Must run after Presupuesto and Disponible are filled and before the UPDATE,
                ' because the UPDATE stores whatever AprobSKU.Text holds at this point.
                ApruebaSKU()
                QryInsUpDel("UPDATE Req SET Presupuesto =" & CDec(Presupuesto.Text) & ", Disponible=" & CDec(Disponible.Text) & ", MonedaSKU='" & MonedaSKU.Text.Replace("'", "''") & "', TC=" & CDec(TC.Text) & ", AprobSKU='" & AprobSKU.Text.Replace("'", "''") & "' WHERE NoReq=" & CInt(NoReq.Text) & "")
                BtnGrabar.Enabled = True
                ' Refills the search list so the new requisition can be picked.
                TwoColCombo(CboBusReq, "Req", "NoReq", "CONCAT(NoReq, '-',Proveedor) AS DisplayText")
            Else
                MessageBox.Show("Atención, No se pudo duplicar la requisición.", "Mensaje del Sistema", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        Else
            MsgBox("Contraseña incorrecta o usuario no autorizado", vbInformation, "Mensaje del Sistema")
        End If
    End Sub

    Private Sub BtnHistorial_Click(sender As Object, e As EventArgs) Handles BtnHistorial.Click
        FrmRequisicionList.Show()
    End Sub

    Private Sub Estatus_SelectionChangeCommitted(sender As Object, e As EventArgs) Handles Estatus.SelectionChangeCommitted
        ' SelectionChangeCommitted fires only on user selection. A requisition whose SKU is
        ' EXCEDIDA cannot move to COTIZADA or LIBERADA and is put back to PENDIENTE.
        If Estatus.SelectedItem.ToString = "COTIZADA" And AprobSKU.Text = "EXCEDIDA" Then
            MessageBox.Show("Atención, Imposible COTIZAR esta requisición por SKU EXCEDIDO.", "Mensaje del Sistema", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Estatus.Text = "PENDIENTE"
        ElseIf Estatus.SelectedItem.ToString = "LIBERADA" And AprobSKU.Text = "EXCEDIDA" Then
            MessageBox.Show("Atención, Imposible LIBERAR esta requisición por SKU EXCEDIDO.", "Mensaje del Sistema", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Estatus.Text = "PENDIENTE"
        End If
    End Sub

    Private Sub Proveedor_SelectionChangeCommitted(sender As Object, e As EventArgs) Handles Proveedor.SelectionChangeCommitted

        ' An article belongs to the supplier if it is either its first or second supplier. Single
        ' quotes are doubled for the SQL literal.
        LlenarComboCriterio(Codigo, "Articulos", "Codigo", "Proveedor1='" & Proveedor.Text.Replace("'", "''") & "' or Proveedor2='" & Proveedor.Text.Replace("'", "''") & "'", "Codigo")
        LlenarComboCriterio(Descripcion, "Articulos", "Descripcion", "Proveedor1='" & Proveedor.Text.Replace("'", "''") & "' or Proveedor2='" & Proveedor.Text.Replace("'", "''") & "'", "Descripcion")
        ' Clears the selection so no article from the previous supplier stays chosen.
        Codigo.SelectedIndex = -1
        Descripcion.SelectedIndex = -1
        Prioridad.Text = "REGULAR"
        Moneda.Text = "PESOS - MXN"
        Solicitante.Focus()
    End Sub

    Private Sub MotivoPre_SelectionChangeCommitted(sender As Object, e As EventArgs) Handles MotivoPre.SelectionChangeCommitted
        ' The reason is saved only when pre-approval is NO. ReqRechazada runs after the reason is
        ' stored.
        If CboPre.Text = "NO" Then
            QryInsUpDel("UPDATE Req SET MotivoPre ='" & MotivoPre.Text.Replace("'", "''") & "' WHERE NoReq=" & CInt(NoReq.Text) & "")
            ReqRechazada()
        End If

    End Sub

    Private Sub MotivoAut_SelectionChangeCommitted(sender As Object, e As EventArgs) Handles MotivoAut.SelectionChangeCommitted
        ' The reason is saved only when authorization is NO. ReqRechazada runs after the reason is
        ' stored.
        If CboAut.Text = "NO" Then
            QryInsUpDel("UPDATE Req SET MotivoAut ='" & MotivoAut.Text.Replace("'", "''") & "' WHERE NoReq=" & CInt(NoReq.Text) & "")
            ReqRechazada()
        End If

    End Sub

    Private Sub FrmRequisicion_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyCode
            Case Keys.F8
                ' F8 uses the same password gate and PassReg flag as duplication.
                If PassReg = False Then
                    GlobalVariables.VarOpcion = "Requisiciones" : FrmAcceso.ShowDialog() 'Abre Ventana de capturo de clave de acceso
                Else
                    GlobalVariables.VarClaveOK = True
                End If
                If GlobalVariables.VarClaveOK = True Then
                    PassReg = True
                    Try
                        FrmExistArt.ShowDialog()
                    Catch ex As Exception
                        MsgBox(ex.ToString)
                    End Try
                Else
                    MsgBox("Contraseña incorrecta o usuario no autorizado.", vbInformation, "Mensaje del Sistema")
                End If
        End Select

    End Sub

End Class
