Imports System.Reflection

''' <summary>
''' Under Mono a double-click on a grid cell raises the grid's CellDoubleClick (from its
''' OnDoubleClick) but never CellContentDoubleClick, which the screens act on; on Windows both
''' come. FrmLogin, the form the program starts with, joins it when it loads: from then on, each
''' time the program goes idle, every grid of the open forms gets its CellDoubleClick passed on to
''' its CellContentDoubleClick handlers, once.
''' </summary>
Module DobleClicMono

    Private ReadOnly OnCellContentDoubleClick As MethodInfo = GetType(DataGridView).GetMethod("OnCellContentDoubleClick", BindingFlags.NonPublic Or BindingFlags.Instance)

    Public Sub Unir()
        If Type.GetType("Mono.Runtime") Is Nothing Then Exit Sub
        RemoveHandler Application.Idle, AddressOf Ocioso
        AddHandler Application.Idle, AddressOf Ocioso
    End Sub

    Private Sub Ocioso(sender As Object, e As EventArgs)
        For Each Forma As Form In Application.OpenForms
            Enlazar(Forma)
        Next
    End Sub

    ''' <summary>
    ''' Removing the handler first keeps it on each grid once, however often the program goes idle.
    ''' </summary>
    Private Sub Enlazar(Control As Control)
        Dim Grid = TryCast(Control, DataGridView)
        If Grid IsNot Nothing Then
            RemoveHandler Grid.CellDoubleClick, AddressOf Pasar
            AddHandler Grid.CellDoubleClick, AddressOf Pasar
        End If
        For Each Hijo As Control In Control.Controls
            Enlazar(Hijo)
        Next
    End Sub

    Private Sub Pasar(sender As Object, e As DataGridViewCellEventArgs)
        OnCellContentDoubleClick.Invoke(sender, {e})
    End Sub

End Module
