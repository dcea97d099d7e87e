Imports System.IO

''' <summary>
''' The exchange rate at login; the day the test runs on decides the branch, as in the program.
''' </summary>
Public Class TipoCambioTests

    ''' <summary>
    ''' Computed once per test instance from today's date, so the same tests take a different branch
    ''' depending on the day they run.
    ''' </summary>
    Private ReadOnly FinDeSemana As Boolean = Date.Today.DayOfWeek = DayOfWeek.Saturday OrElse Date.Today.DayOfWeek = DayOfWeek.Sunday

    Public Sub New()
        Entorno.Iniciar()
        ' Each test starts with an empty TipoCambio table, so counts and lookups see only the rows
        ' that test writes.
        QryInsUpDel("DELETE FROM TipoCambio")
    End Sub

    Private Shared Function Dia(Dias As Integer) As String
        Return Date.Today.AddDays(Dias).ToString("yyyy-MM-dd")
    End Function

    <Fact>
    Public Async Function TomaElUltimoPublicadoYLoGuardaUnaVez() As Task
        If FinDeSemana Then
            ' On weekends the rate comes from rows already in the table, and the newer row, from
            ' two days back at 18.1, must win over the older one.
            QryInsUpDel("INSERT INTO TipoCambio (FechaAct, Mes, TC, FechaFix) VALUES ('" & Dia(-9) & "', '', 17.5, '" & Dia(-9) & "')")
            QryInsUpDel("INSERT INTO TipoCambio (FechaAct, Mes, TC, FechaFix) VALUES ('" & Dia(-2) & "', '', 18.1, '" & Dia(-2) & "')")
            Assert.Equal(18.1D, Await ObtieneTCDOF.ActualizarTipoCambioHoy())
        Else
            ' On weekdays the rates file is read, and of its two lines the later date, two days
            ' back, gives 18.75.
            File.WriteAllLines(Tasas, {Dia(-3) & ";18.5000", Dia(-2) & ";18.7500"})
            Assert.Equal(18.75D, Await ObtieneTCDOF.ActualizarTipoCambioHoy())
            Assert.Equal(18.75D, VarTipoCambio)
            Assert.Equal(18.75, DLookupNum("TC", "TipoCambio", "FechaAct = CAST(GETDATE() AS DATE)"))
            ' Once today's row exists, a newer rate in the file is ignored: the second call still
            ' returns 18.75 and the table keeps one row.
            File.WriteAllLines(Tasas, {Dia(-1) & ";19.0000"})
            Assert.Equal(18.75D, Await ObtieneTCDOF.ActualizarTipoCambioHoy())
            Assert.Equal(1, DCount("*", "TipoCambio", "1=1"))
        End If
    End Function

    <Fact>
    Public Async Function SinTipoDeCambioLanzaError() As Task
        ' An empty file and an empty table leave no rate on either branch, so the expected message
        ' depends on which source that branch consults.
        File.WriteAllText(Tasas, "")
        Dim Ex = Await Assert.ThrowsAsync(Of Exception)(Function() ObtieneTCDOF.ActualizarTipoCambioHoy())
        Assert.Equal(If(FinDeSemana, "No existe tipo de cambio registrado en la base.", "No se pudo obtener tipo de cambio de Banxico."), Ex.Message)
    End Function

End Class
