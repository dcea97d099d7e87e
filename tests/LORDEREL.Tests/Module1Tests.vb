''' <summary>
''' The shared helpers every module rests on, against the SQL Server stand-in.
''' </summary>
Public Class Module1Tests

    Public Sub New()
        Entorno.Iniciar()
    End Sub

    <Fact>
    Public Sub BusquedasSinFilasDanCeroOVacio()
        ' Each lookup helper gives 0, or an empty string for DLookup, when no row matches. DMax
        ' also accepts a WHERE clause written into its table argument.
        Assert.Equal(0, DMax("Linea", "ReqDet WHERE 1=0"))
        Assert.Equal(0, DMaxCriterio("Consecutivo", "SKUMaster", "Cliente='NADIE'"))
        Assert.Equal("", DLookup("RazonSoc", "Proveedores", "RazonSoc='NADIE'"))
        Assert.Equal(0, DLookupNum("Plazo", "Proveedores", "RazonSoc='NADIE'"))
        Assert.Equal(0, DCount("*", "Claves", "Opcion='NADA'"))
    End Sub

    <Fact>
    Public Sub CombosSinRepetirOrdenadosYConTextoDeDosColumnas()
        ' The duplicate insert checks that LlenarCombo drops repeats. The ZZ and AA prefixes put
        ' the new rows at both ends of the ordinal order.
        QryInsUpDel("INSERT INTO CatMetodoEnv (Concepto) VALUES ('ZZ AEREO')")
        QryInsUpDel("INSERT INTO CatMetodoEnv (Concepto) VALUES ('ZZ AEREO')")
        QryInsUpDel("INSERT INTO CatMetodoEnv (Concepto) VALUES ('AA BARCO')")
        Using f As New Form, Combo As New ComboBox, Dos As New ComboBox
            f.Controls.AddRange({Combo, Dos})
            f.Show()
            LlenarCombo(Combo, "CatMetodoEnv", "Concepto", "Concepto")
            Dim Lista = Combo.Items.Cast(Of String)().ToList()
            Assert.Equal(Lista.Distinct().OrderBy(Function(x) x, StringComparer.Ordinal), Lista)
            Assert.Single(Lista.Where(Function(x) x = "ZZ AEREO"))
            Assert.Equal(-1, Combo.SelectedIndex)
            ' TwoColCombo binds Nombre as the value and the CONCAT expression as the shown text.
            ' The text must therefore equal the name, a dash and that name's department.
            TwoColCombo(Dos, "Departamentos", "Nombre", "CONCAT(Nombre, '-',Departamento) AS DisplayText")
            Dos.SelectedIndex = 0
            Assert.Equal(Dos.SelectedValue & "-" & DLookup("Departamento", "Departamentos", "Nombre='" & Dos.SelectedValue & "'"), Dos.Text)
        End Using
    End Sub

    <Fact>
    Public Sub BitacoraConsultaYClaves()
        CreaBitacora("admin", "Pruebas", "Acceso", "detalle")
        Dim Ds = QryConsulta("SELECT Usuario, Accion, Detalle FROM Bitacora WHERE Modulo='Pruebas'")
        Assert.Equal({"admin", "Acceso", "detalle"}, Ds.Tables(0).Rows(0).ItemArray.Select(Function(x) x.ToString()))
        ' ObtenerClave is True only for the key stored for the option. 1234 is the key the other
        ' tests type in.
        Assert.True(ObtenerClave("Requisiciones", "1234"))
        Assert.False(ObtenerClave("Requisiciones", "4321"))
    End Sub

End Class
