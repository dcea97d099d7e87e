Imports System.Data.SqlClient

''' <summary>
''' Catalogue of one table: shows its rows in the grid, saves the rows the user adds or changes and,
''' when a row is chosen (double click or Seleccionar), puts its value in the opening screen's combo.
''' </summary>
Public Class FrmCatUniversalResponsive

    Private Tabla As String
    Private Combo As ComboBox
    Private Campo As String
    Private Adaptador As SqlDataAdapter
    Private Datos As DataTable

    ''' <summary>
    ''' Each screen calls this first. The default instance is shared by all of them, so the combo and
    ''' field of the previous screen are dropped here (FrmAppPagos sets neither).
    ''' </summary>
    Public Sub tblname(Tabla As String)
        Me.Tabla = Tabla
        Combo = Nothing
        Campo = Nothing
    End Sub

    ''' <summary>
    ''' The command builder writes the INSERT and UPDATE for Guardar; the key (an IDENTITY) is left to
    ''' the database. Under Mono a grid bound to a data source can't take a row the user adds, so the
    ''' grid holds the table's rows unbound, each tagged with its DataRow, and Guardar copies them back.
    ''' </summary>
    Public Sub CargarDGV1()
        Adaptador = New SqlDataAdapter("SELECT * FROM " & Tabla, cstring)
        Dim Comandos As New SqlCommandBuilder(Adaptador)
        Datos = New DataTable
        Adaptador.Fill(Datos)
        DGV1.Rows.Clear()
        DGV1.Columns.Clear()
        For Each Columna As DataColumn In Datos.Columns
            DGV1.Columns.Add(Columna.ColumnName, Columna.ColumnName)
        Next
        For Each Registro As DataRow In Datos.Rows
            DGV1.Rows(DGV1.Rows.Add(Registro.ItemArray)).Tag = Registro
        Next
        DGV1.Columns(0).ReadOnly = True
    End Sub

    Public Overridable Sub cboSet(Combo As ComboBox)
        Me.Combo = Combo
    End Sub

    Public Sub setTitulo(Titulo As String)
        lblTitulo.Text = Titulo
        Text = Titulo
    End Sub

    Public Sub CampoALlenar(Campo As String)
        Me.Campo = Campo
    End Sub

    ''' <summary>
    ''' The grid is reloaded after saving so that new rows show the keys the database gave them.
    ''' </summary>
    Private Sub btnGuardar_Click(sender As Object, e As EventArgs) Handles btnGuardar.Click
        DGV1.EndEdit()
        ' A row the user deleted from the grid is deleted from the table, a row the user added has no
        ' DataRow yet, and only the values that changed are written.
        Dim Listados = DGV1.Rows.Cast(Of DataGridViewRow)().Select(Function(r) r.Tag).ToList()
        For Each Registro In Datos.Rows.Cast(Of DataRow)().Where(Function(r) Not Listados.Contains(r)).ToList()
            Registro.Delete()
        Next
        For Each Renglon As DataGridViewRow In DGV1.Rows
            If Renglon.IsNewRow Then Continue For
            Dim Registro As DataRow = If(Renglon.Tag, Datos.Rows.Add())
            For Each Columna As DataColumn In Datos.Columns
                Dim Valor = If(Renglon.Cells(Columna.Ordinal).Value, DBNull.Value)
                If Not Registro(Columna).Equals(Valor) Then Registro(Columna) = Valor
            Next
        Next
        Adaptador.Update(Datos)
        CargarDGV1()
    End Sub

    Private Sub btnSeleccionar_Click(sender As Object, e As EventArgs) Handles btnSeleccionar.Click
        Seleccionar()
    End Sub

    Private Sub DGV1_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles DGV1.CellDoubleClick
        If e.RowIndex >= 0 Then Seleccionar()
    End Sub

    ''' <summary>
    ''' A combo filled by LlenarCombo is refilled here the same way, so it lists rows added in the
    ''' catalogue. A bound one (TwoColCombo, Solicitante) is refilled by its screen after the catalogue
    ''' closes; here it only takes the value.
    ''' </summary>
    Private Sub Seleccionar()
        If Combo IsNot Nothing AndAlso DGV1.CurrentRow IsNot Nothing AndAlso Not DGV1.CurrentRow.IsNewRow Then
            Dim Valor = Convert.ToString(DGV1.CurrentRow.Cells(Campo).Value)
            If Combo.DataSource Is Nothing Then
                LlenarCombo(Combo, Tabla, Campo, Campo)
                Combo.Text = Valor
            Else
                Combo.SelectedValue = Valor
            End If
        End If
        Close()
    End Sub

    Private Sub btnCerrar_Click(sender As Object, e As EventArgs) Handles btnCerrar.Click
        Close()
    End Sub

End Class
