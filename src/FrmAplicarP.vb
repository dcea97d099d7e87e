' Records the payment of the current payable document, split into an installations part and a
' machining part. On load, GlobalVariables.TipoReg decides which of the two groups of bank,
' account, reference and amount controls are enabled, and both bank lists are filled and cleared.
' Picking a bank splits its display text into bank and account fields, and leaving an amount field
' reformats it as currency. On accept, the enabled amounts must add up exactly to Total and a
' payment date must be set. After confirmation the CxPag row is marked paid, the linked PedidosDet
' rows get the document number and date, and FrmAppPagos is refreshed.
Imports System.Data.SqlClient
Public Class FrmAplicarP
#Region "Declaraciones"
    Dim VarBancoMaq As String
    Dim VarBancoIns As String
#End Region

#Region "Funciones API"
    ''' <summary>
    ''' DllImport binds these empty-bodied declarations to the user32 exports of the same name at
    ''' run time, so the bodies are never executed.
    ''' </summary>
    <Runtime.InteropServices.DllImport("user32.Dll")>
    Private Shared Sub ReleaseCapture()

    End Sub

    <Runtime.InteropServices.DllImport("user32.Dll")>
    Private Shared Sub SendMessage(ByVal hWnd As IntPtr, wMsg As Integer, wParam As Integer, lParam As Integer)

    End Sub
#End Region

#Region "Eventos Form"
    Private Sub PanelBarraTitulo_MouseMove(sender As Object, e As MouseEventArgs) Handles PanelBarraTitulo.MouseMove
        ' Only a left-button drag acts; any other mouse movement returns at once.
        If e.Button <> MouseButtons.Left Then Exit Sub
        ReleaseCapture()
        SendMessage(Me.Handle, 274, 61458, 0)
    End Sub
    Private Sub lblEmpresa_MouseMove(sender As Object, e As MouseEventArgs) Handles lblEmpresa.MouseMove
        If e.Button <> MouseButtons.Left Then Exit Sub
        ReleaseCapture()
        SendMessage(Me.Handle, 274, 61458, 0)
    End Sub
    Private Sub btnCerrar_Click(sender As Object, e As EventArgs) Handles btnCerrar.Click
        Me.Close()
    End Sub

    Private Sub FrmAppPago_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim IsInst As Boolean = False
        Dim IsMaq As Boolean = False

        ' A TipoReg value other than the three listed leaves both groups disabled.
        Select Case GlobalVariables.TipoReg
            Case "MAQUINADOS"
                IsMaq = True
            Case "INSTALACIONES"
                IsInst = True
            Case "GENERAL"
                IsInst = True
                IsMaq = True
        End Select

        BancoIns.Enabled = IsInst
        CuentaIns.Enabled = IsInst
        RefBancIns.Enabled = IsInst
        PagoIns.Enabled = IsInst

        BancoMaq.Enabled = IsMaq
        CuentaMaq.Enabled = IsMaq
        RefBancMaq.Enabled = IsMaq
        PagoMaq.Enabled = IsMaq

        ' The expression passed joins Banco, Cuenta and Moneda with spaces, the layout that the
        ' SelectionChangeCommitted handlers later split on spaces.
        Call TwoColComboCriterio(BancoIns, "Bancos", "Banco", "Propietario='INSTALACIONES'", "CONCAT(Banco, ' ', Cuenta, ' ', Moneda) AS DisplayText")
        Call TwoColComboCriterio(BancoMaq, "Bancos", "Banco", "Propietario='MAQUINADOS'", "CONCAT(Banco, ' ', Cuenta, ' ', Moneda) AS DisplayText")
        ' Cleared after filling, so the form opens with no bank, account, reference or amount
        ' shown in either group.
        BancoIns.Text = ""
        CuentaIns.Text = ""
        RefBancIns.Text = ""
        PagoIns.Text = ""
        CualBancoIns.Text = ""

        BancoMaq.Text = ""
        CuentaMaq.Text = ""
        RefBancMaq.Text = ""
        PagoMaq.Text = ""
        CualBancoMaq.Text = ""
    End Sub
#End Region

#Region "Funciones"
    Private Sub btnLogin_Click(sender As Object, e As EventArgs) Handles btnLogin.Click

        Dim CompraOC As Decimal
        ' Parse throws if Total is not a valid currency amount, because there is no Try around
        ' this handler.
        Dim TotaOC As Decimal = Decimal.Parse(Total.Text, Globalization.NumberStyles.Currency, Globalization.CultureInfo.CurrentCulture)
        Dim TotPagoInst As Decimal, TotPagoMaq As Decimal
        ' A failed TryParse, such as an empty field in a disabled group, leaves the amount at 0.
        Decimal.TryParse(PagoIns.Text, Globalization.NumberStyles.Currency, Globalization.CultureInfo.CurrentCulture, TotPagoInst)
        Decimal.TryParse(PagoMaq.Text, Globalization.NumberStyles.Currency, Globalization.CultureInfo.CurrentCulture, TotPagoMaq)

        ' Only the groups enabled on load count. For example, with GENERAL, PagoIns "$600.00" and
        ' PagoMaq "$400.00" give 1000. With any other TipoReg, CompraOC stays 0.
        Select Case GlobalVariables.TipoReg
            Case "MAQUINADOS"
                CompraOC = TotPagoMaq
            Case "INSTALACIONES"
                CompraOC = TotPagoInst
            Case "GENERAL"
                CompraOC = TotPagoMaq + TotPagoInst
        End Select

        ' The comparison is exact, so an overpayment is rejected just like an underpayment. A
        ' Total of 1000 against 1000.01 paid fails.
        If TotaOC <> CompraOC Then
            MsgBox("Atención! El pago realizado no cubre el monto del documento. Imposible realizar pago.", MsgBoxStyle.Information, "Mensaje del Sistema")
            Exit Sub
        End If

        ' A date cleared with a right-click in FechaPago_MouseDown shows as " " and is caught
        ' here.
        If FechaPago.Text Is Nothing Or IsDBNull(FechaPago.Text) Or FechaPago.Text = "" Or FechaPago.Text = " " Then
            MsgBox("Atención! El campo " & FechaPago.Tag & " es obligatorio.", MsgBoxStyle.Information, "Mensaje del sistema")
            FechaPago.Focus()
            Exit Sub
        End If

        Call AplicarPago()
    End Sub

    Sub AplicarPago()
        ' Any answer other than Yes aborts before anything is written.
        If MsgBox("Atención! Esta acción dará por pagado el documento actual. ¿Está seguro(a) de continuar?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Mensaje del Sistema") <> MsgBoxResult.Yes Then
            MsgBox("Operación abortada!", MsgBoxStyle.Information, "Mensaje del Sistema")
            Exit Sub
        End If

        Try
            Dim ds As DataSet

            Using conn As New SqlConnection(GlobalVariables.cstring)
                conn.Open()

                Dim qryStr As String = "
                                    UPDATE CxPag SET
                                        FechaPago   = @FechaPago,
                                        Aplico      = @Aplico,
                                        BancoIns    = @BancoIns,
                                        CuentaIns   = @CuentaIns,
                                        RefBancIns  = @RefBancIns,
                                        PagoIns     = @PagoIns,
                                        BancoMaq    = @BancoMaq,
                                        CuentaMaq   = @CuentaMaq,
                                        RefBancMaq  = @RefBancMaq,
                                        PagoMaq     = @PagoMaq,
                                        Pagado      = 1,
                                        Estatus     ='PAGADO'
                                    WHERE IdReg = @IdReg"

                Using cmd As New SqlCommand(qryStr, conn)
                    ' Parámetros seguros
                    cmd.Parameters.AddWithValue("@FechaPago", FechaPago.Value.Date)
                    cmd.Parameters.AddWithValue("@Aplico", GlobalVariables.varUsuarioAcceso)
                    cmd.Parameters.AddWithValue("@BancoIns", CualBancoIns.Text.Trim())
                    cmd.Parameters.AddWithValue("@CuentaIns", CuentaIns.Text.Trim())
                    cmd.Parameters.AddWithValue("@RefBancIns", RefBancIns.Text.Trim())
                    ' An empty amount is written as 0, so the other group's columns are still set
                    ' when only one group is in use.
                    cmd.Parameters.AddWithValue("@PagoIns", If(String.IsNullOrWhiteSpace(PagoIns.Text), 0D, CDec(PagoIns.Text)))
                    cmd.Parameters.AddWithValue("@BancoMaq", CualBancoMaq.Text.Trim())
                    cmd.Parameters.AddWithValue("@CuentaMaq", CuentaMaq.Text.Trim())
                    cmd.Parameters.AddWithValue("@RefBancMaq", RefBancMaq.Text.Trim())
                    cmd.Parameters.AddWithValue("@PagoMaq", If(String.IsNullOrWhiteSpace(PagoMaq.Text), 0D, CDec(PagoMaq.Text)))
                    ' The row to update comes from GlobalVariables.NoDoc, not from a control on
                    ' this form.
                    cmd.Parameters.AddWithValue("@IdReg", GlobalVariables.NoDoc)

                    cmd.ExecuteNonQuery()
                End Using
            End Using

            ds = New DataSet
            ' Each CxPagDet line of this document gives the order number that selects the
            ' PedidosDet rows to stamp.
            ds = QryConsulta("select NoOC from CxPagDet where IdDoc=" & GlobalVariables.NoDoc & "")

            If ds.Tables(0).Rows.Count > 0 Then

                For i As Integer = 0 To ds.Tables(0).Rows.Count - 1
                    ' The date is written as yyyy-MM-dd text, so it reads the same whatever the
                    ' current culture is.
                    QryInsUpDel("Update PedidosDet Set NoDoc=" & CInt(NoDoc.Text) & ", FechaPago='" & FechaPago.Value.ToString("yyyy-MM-dd") & "' where NoPedido=" & CInt(ds.Tables(0).Rows(i).Item(0)) & "")
                Next
                ds.Dispose()
            End If

            ' The calls go to the default instance of FrmAppPagos, and this form closes only after
            ' both calls return.
            FrmAppPagos.CalcularAdeudo()
            FrmAppPagos.CargarDGV()
            Me.Close()

        Catch ex As Exception
            ' Failures after the CxPag update leave that update in place, and this form stays
            ' open.
            MsgBox("Error al aplicar el pago: " & ex.Message, MsgBoxStyle.Critical, "Mensaje del Sistema")
        End Try
    End Sub

    ''' <summary>
    ''' A left-click shows today's date in short format. A right-click blanks the display with a
    ''' one-space custom format, which btnLogin_Click treats as a missing date.
    ''' </summary>
    Private Sub FechaPag_MouseDown(sender As Object, e As MouseEventArgs) Handles FechaPago.MouseDown
        Select Case e.Button
            Case MouseButtons.Left
                FechaPago.Format = DateTimePickerFormat.Short
                FechaPago.Value = Date.Today
            Case MouseButtons.Right
                FechaPago.Format = DateTimePickerFormat.Custom
                FechaPago.CustomFormat = " "
        End Select
    End Sub
    Private Sub BancoMaq_DropDown(sender As Object, e As EventArgs) Handles BancoMaq.DropDown
        Dim objGraphics As Graphics = BancoMaq.CreateGraphics()
        ' The width starts at the combo's own width, so the list is never narrower than the box.
        Dim intMaxWidth As Integer = BancoMaq.Width
        For Each objItem In BancoMaq.Items
            Dim intNewWidth As Integer = CInt(objGraphics.MeasureString(objItem.ToString(), BancoMaq.Font).Width)
            If intNewWidth > intMaxWidth Then
                intMaxWidth = intNewWidth
            End If
        Next
        ' The widest measured item plus 55 pixels of padding becomes the list width. For example,
        ' a widest item of 240 pixels in a 200-pixel combo gives 295.
        BancoMaq.DropDownWidth = intMaxWidth + 55
    End Sub
    Private Sub BancoIns_DropDown(sender As Object, e As EventArgs) Handles BancoIns.DropDown
        Dim objGraphics As Graphics = BancoIns.CreateGraphics()
        ' Works the same way as BancoMaq_DropDown, applied to the installations list.
        Dim intMaxWidth As Integer = BancoIns.Width
        For Each objItem In BancoIns.Items
            Dim intNewWidth As Integer = CInt(objGraphics.MeasureString(objItem.ToString(), BancoIns.Font).Width)
            If intNewWidth > intMaxWidth Then
                intMaxWidth = intNewWidth
            End If
        Next
        BancoIns.DropDownWidth = intMaxWidth + 55
    End Sub

    Private Sub BancoIns_SelectionChangeCommitted(sender As Object, e As EventArgs) Handles BancoIns.SelectionChangeCommitted
        ' Relies on the space-separated display text. For example, "ABC 0123 USD" gives bank "ABC"
        ' and account "0123", and the currency is ignored.
        Dim partes() As String = BancoIns.Text.Split(New Char() {" "c})
        CualBancoIns.Text = partes(0)
        CuentaIns.Text = partes(1)
        RefBancIns.Focus()
    End Sub
    Private Sub BancoMaq_SelectionChangeCommitted(sender As Object, e As EventArgs) Handles BancoMaq.SelectionChangeCommitted
        ' Works the same way as the installations handler, filling the machining bank and account
        ' fields.
        Dim partes() As String = BancoMaq.Text.Split(New Char() {" "c})
        CualBancoMaq.Text = partes(0)
        CuentaMaq.Text = partes(1)
        RefBancMaq.Focus()
    End Sub

    ''' <summary>
    ''' Also fires when the hidden bank field loses focus. Text that does not parse becomes zero.
    ''' Under a culture with a $ symbol and two decimals, "1500" becomes "$1,500.00".
    ''' </summary>
    Private Sub PagoIns_Leave(sender As Object, e As EventArgs) Handles PagoIns.Leave, CualBancoIns.Leave
        Dim IVal As Decimal
        If Decimal.TryParse(PagoIns.Text, Globalization.NumberStyles.Currency, Globalization.CultureInfo.CurrentCulture, IVal) Then
            PagoIns.Text = IVal.ToString("C2")
        Else
            PagoIns.Text = Decimal.Zero.ToString("C2")
        End If
    End Sub
    ''' <summary>
    ''' Works like PagoIns_Leave for the machining amount, so btnLogin_Click and AplicarPago receive
    ''' culture currency text.
    ''' </summary>
    Private Sub PagoMaq_Leave(sender As Object, e As EventArgs) Handles PagoMaq.Leave, CualBancoMaq.Leave
        Dim IVal As Decimal
        If Decimal.TryParse(PagoMaq.Text, Globalization.NumberStyles.Currency, Globalization.CultureInfo.CurrentCulture, IVal) Then
            PagoMaq.Text = IVal.ToString("C2")
        Else
            PagoMaq.Text = Decimal.Zero.ToString("C2")
        End If
    End Sub
#End Region

End Class
