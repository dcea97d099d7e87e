Imports System.Data.SqlClient

''' <summary>
''' Shared helpers of every module: look-ups and commands on the database (each opens its own
''' connection with cstring), combo filling, field clearing and the access log.
''' </summary>
Module Module1

    ''' <summary>
    ''' First value of Campo in Tabla for the criterion, which arrives ready (quotes doubled).
    ''' No row or NULL gives "".
    ''' </summary>
    Public Function DLookup(Campo As String, Tabla As String, Criterio As String) As String
        Dim Valor = Escalar("SELECT TOP 1 " & Campo & " FROM " & Tabla & " WHERE " & Criterio)
        Return If(Valor Is Nothing, "", Valor.ToString())
    End Function

    Public Function DLookupNum(Campo As String, Tabla As String, Criterio As String) As Double
        Dim Valor = Escalar("SELECT TOP 1 " & Campo & " FROM " & Tabla & " WHERE " & Criterio)
        Return If(Valor Is Nothing, 0, CDbl(Valor))
    End Function

    ''' <summary>
    ''' Highest value of Campo; 0 on an empty table, so callers number from DMax + 1.
    ''' </summary>
    Public Function DMax(Campo As String, Tabla As String) As Double
        Dim Valor = Escalar("SELECT MAX(" & Campo & ") FROM " & Tabla)
        Return If(Valor Is Nothing, 0, CDbl(Valor))
    End Function

    Public Function DMaxCriterio(Campo As String, Tabla As String, Criterio As String) As Double
        Dim Valor = Escalar("SELECT MAX(" & Campo & ") FROM " & Tabla & " WHERE " & Criterio)
        Return If(Valor Is Nothing, 0, CDbl(Valor))
    End Function

    Public Function DCount(Campo As String, Tabla As String, Criterio As String) As Integer
        Return CInt(Escalar("SELECT COUNT(" & Campo & ") FROM " & Tabla & " WHERE " & Criterio))
    End Function

    ''' <summary>
    ''' Runs a query and gives its first value, or Nothing for no row or NULL.
    ''' </summary>
    Private Function Escalar(Sql As String) As Object
        Using Con As New SqlConnection(cstring), Cmd As New SqlCommand(Sql, Con)
            Con.Open()
            Dim Valor = Cmd.ExecuteScalar()
            Return If(Valor Is DBNull.Value, Nothing, Valor)
        End Using
    End Function

    Public Sub QryInsUpDel(Sql As String)
        Using Con As New SqlConnection(cstring), Cmd As New SqlCommand(Sql, Con)
            Con.Open()
            Cmd.ExecuteNonQuery()
        End Using
    End Sub

    Public Function QryConsulta(Sql As String) As DataSet
        Dim Ds As New DataSet
        Using Da As New SqlDataAdapter(Sql, cstring)
            Da.Fill(Ds)
        End Using
        Return Ds
    End Function

    ''' <summary>
    ''' Replaces the combo's list with the values of Campo, each once, ordered by Orden; nothing
    ''' stays selected.
    ''' </summary>
    Public Sub LlenarCombo(cbo As ComboBox, Tabla As String, Campo As String, Orden As String)
        LlenarComboCriterio(cbo, Tabla, Campo, "1=1", Orden)
    End Sub

    Public Sub LlenarComboCriterio(cbo As ComboBox, Tabla As String, Campo As String, Criterio As String, Orden As String)
        Dim Ds = QryConsulta("SELECT DISTINCT " & Campo & " FROM " & Tabla & " WHERE " & Criterio & " ORDER BY " & Orden)
        cbo.DataSource = Nothing
        cbo.Items.Clear()
        For Each Fila As DataRow In Ds.Tables(0).Rows
            cbo.Items.Add(Fila(0).ToString())
        Next
        cbo.SelectedIndex = -1
        cbo.Text = ""
    End Sub

    ''' <summary>
    ''' Binds the combo to CampoValor with the display expression ExprDisplay, which names its
    ''' column DisplayText; nothing stays selected.
    ''' </summary>
    Public Sub TwoColCombo(cbo As ComboBox, Tabla As String, CampoValor As String, ExprDisplay As String)
        TwoColComboCriterio(cbo, Tabla, CampoValor, "1=1", ExprDisplay)
    End Sub

    Public Sub TwoColComboCriterio(cbo As ComboBox, Tabla As String, CampoValor As String, Criterio As String, ExprDisplay As String)
        Dim Ds = QryConsulta("SELECT " & CampoValor & ", " & ExprDisplay & " FROM " & Tabla & " WHERE " & Criterio & " ORDER BY " & CampoValor)
        cbo.DataSource = Nothing
        cbo.Items.Clear()
        cbo.DisplayMember = "DisplayText"
        cbo.ValueMember = CampoValor
        cbo.DataSource = Ds.Tables(0)
        cbo.SelectedIndex = -1
        cbo.Text = ""
    End Sub

    ''' <summary>
    ''' Empties the text of every input control of the form, inside panels too; combo lists stay.
    ''' </summary>
    Public Sub LimpiarCampos(Contenedor As Control)
        For Each Ctl As Control In Contenedor.Controls
            If TypeOf Ctl Is TextBoxBase Then
                Ctl.Text = ""
            ElseIf TypeOf Ctl Is ComboBox Then
                CType(Ctl, ComboBox).SelectedIndex = -1
                Ctl.Text = ""
            ElseIf Ctl.HasChildren Then
                LimpiarCampos(Ctl)
            End If
        Next
    End Sub

    ''' <summary>
    ''' After a module closes, its menu button loses the highlight and the menu comes to the front.
    ''' </summary>
    Public Sub CerrarFormulario()
        If Not CheckForm(FrmMain) Then Exit Sub
        For Each Btn In Botones(FrmMain)
            If Btn.BackColor = Color.Goldenrod Then Btn.BackColor = Color.FromArgb(94, 94, 98)
        Next
        FrmMain.BringToFront()
    End Sub

    Private Iterator Function Botones(Contenedor As Control) As IEnumerable(Of Button)
        For Each Ctl As Control In Contenedor.Controls
            If TypeOf Ctl Is Button Then Yield CType(Ctl, Button)
            For Each Btn In Botones(Ctl)
                Yield Btn
            Next
        Next
    End Function

    Public Function CheckForm(frm As Form) As Boolean
        Return Application.OpenForms.Cast(Of Form)().Contains(frm)
    End Function

    ''' <summary>
    ''' KeyPress filter for amounts: digits, control keys and a single decimal point.
    ''' </summary>
    Public Sub NumConFrac(sender As Object, e As KeyPressEventArgs)
        If Char.IsDigit(e.KeyChar) OrElse Char.IsControl(e.KeyChar) Then Exit Sub
        e.Handled = Not (e.KeyChar = "."c AndAlso Not CType(sender, Control).Text.Contains("."))
    End Sub

    Public Sub CreaBitacora(Usuario As String, Modulo As String, Accion As String, Detalle As String)
        Using Con As New SqlConnection(cstring), Cmd As New SqlCommand("INSERT INTO Bitacora (Usuario, Modulo, Accion, Detalle) VALUES (@Usuario, @Modulo, @Accion, @Detalle)", Con)
            Cmd.Parameters.AddWithValue("@Usuario", If(Usuario, ""))
            Cmd.Parameters.AddWithValue("@Modulo", Modulo)
            Cmd.Parameters.AddWithValue("@Accion", Accion)
            Cmd.Parameters.AddWithValue("@Detalle", If(Detalle, ""))
            Con.Open()
            Cmd.ExecuteNonQuery()
        End Using
    End Sub

    ''' <summary>
    ''' True when a Claves row gives that key for the option.
    ''' </summary>
    Public Function ObtenerClave(Opcion As String, Clave As String) As Boolean
        Using Con As New SqlConnection(cstring), Cmd As New SqlCommand("SELECT COUNT(*) FROM Claves WHERE Opcion = @Opcion AND Clave = @Clave", Con)
            Cmd.Parameters.AddWithValue("@Opcion", Opcion)
            Cmd.Parameters.AddWithValue("@Clave", Clave)
            Con.Open()
            Return CInt(Cmd.ExecuteScalar()) > 0
        End Using
    End Function

    ''' <summary>
    ''' The stored settings are kept as they are: the text comes back unchanged.
    ''' </summary>
    Public Function Desencriptar(Texto As String) As String
        Return Texto
    End Function

End Module
