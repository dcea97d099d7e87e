' Turns a decimal amount into Spanish words with a currency tail, and looks up the day's exchange
' rate, keeping it in a SQL Server table and in GlobalVariables.VarTipoCambio. ImporteConLetra
' splits the amount into whole units and cents and hands the whole part to NumeroALetras, which
' writes it group by group and recurses for the millions and thousands counts.
' ActualizarTipoCambioHoy opens every connection with GlobalVariables.cstring. On weekdays it
' falls back from the table to the Banxico web service and then stores what it got, so later calls
' on the same day are answered from the table.
Imports System.Globalization
Imports System.Net.Http
Imports System.Text.Json
Imports System.Data.SqlClient
Module ObtieneTCDOF

    ''' <summary>
    ''' Example: 1234.56 with "pesos - mxn" gives 1234 and 56 cents, NumeroALetras returns "MIL
    ''' DOSCIENTOS TREINTA Y CUATRO", and the result is "MIL DOSCIENTOS TREINTA Y CUATRO PESOS
    ''' 56/100 M.N."; the currency text is matched after trimming and upper-casing, and any other
    ''' currency gets only the cents fraction.
    ''' </summary>
    Function ImporteConLetra(Importe As Decimal, Moneda As String) As String

        Dim xEnteros As Long = Math.Truncate(Importe)
        ' Cents come from the fractional part times 100, and CInt rounds away any digits beyond
        ' the second decimal.
        Dim xCentavos As Integer = CInt((Importe - xEnteros) * 100)

        Dim xLetras As String = NumeroALetras(xEnteros)

        Dim xMonedaTexto As String = ""

        Select Case Moneda.Trim().ToUpper()
            Case "PESOS - MXN"
                xMonedaTexto = " PESOS " & xCentavos.ToString("00") & "/100 M.N."
            Case "DOLAR - USD"
                xMonedaTexto = " DÓLARES " & xCentavos.ToString("00") & "/100 USD"
            Case Else
                xMonedaTexto = " " & xCentavos.ToString("00") & "/100"
        End Select

        Return (xLetras & xMonedaTexto).ToUpper()

    End Function


    Private Function NumeroALetras(numero As Long) As String

        Dim unidades() As String = {"", "UNO", "DOS", "TRES", "CUATRO", "CINCO", "SEIS", "SIETE", "OCHO", "NUEVE"}
        Dim especiales() As String = {"DIEZ", "ONCE", "DOCE", "TRECE", "CATORCE", "QUINCE", "DIECISEIS", "DIECISIETE", "DIECIOCHO", "DIECINUEVE"}
        Dim decenas() As String = {"", "", "VEINTE", "TREINTA", "CUARENTA", "CINCUENTA", "SESENTA", "SETENTA", "OCHENTA", "NOVENTA"}
        Dim centenas() As String = {"", "CIENTO", "DOSCIENTOS", "TRESCIENTOS", "CUATROCIENTOS", "QUINIENTOS", "SEISCIENTOS", "SETECIENTOS", "OCHOCIENTOS", "NOVECIENTOS"}

        ' Only a whole part of zero reaches this, since the recursive calls get counts of at least
        ' 2; an amount of 0.50 in pesos reads "CERO PESOS 50/100 M.N.".
        If numero = 0 Then Return "CERO"

        Dim letras As String = ""

        If numero >= 1000000 Then
            Dim millones As Long = numero \ 1000000
            ' A millions count of 1 is written "UN MILLÓN", not "UNO MILLONES", and a count ending
            ' in one takes "UN", as in "VEINTIUN MILLONES".
            If millones = 1 Then
                letras &= "UN MILLÓN "
            Else
                letras &= NumeroALetras(millones).Replace("UNO", "UN") & " MILLONES "
            End If
            ' The remainder below one million continues through the lower groups, so 2500000 gives
            ' "DOS MILLONES " and then 500000 adds "QUINIENTOS MIL".
            numero = numero Mod 1000000
        End If

        If numero >= 1000 Then
            Dim miles As Long = numero \ 1000
            ' A thousands count of 1 is written "MIL" alone, not "UNO MIL", and a count ending in one
            ' takes "UN", as in "VEINTIUN MIL".
            If miles = 1 Then
                letras &= "MIL "
            Else
                letras &= NumeroALetras(miles).Replace("UNO", "UN") & " MIL "
            End If
            numero = numero Mod 1000
        End If

        If numero >= 100 Then
            ' Exactly 100 reads "CIEN", but 101 to 199 use "CIENTO" followed by the rest, e.g. 150
            ' gives "CIENTO CINCUENTA"; numero is already below 1000 here, so the index numero \
            ' 100 stays within 1 to 9.
            letras &= If(numero = 100, "CIEN", centenas(numero \ 100)) & " "
            numero = numero Mod 100
        End If

        If numero >= 20 Then
            ' 21 to 29 are one word, as in "VEINTIDOS", and the other tens join their units with "Y".
            letras &= If(numero > 20 AndAlso numero < 30, "VEINTI", decenas(numero \ 10))
            If numero Mod 10 > 0 Then
                ' 35 gives "TREINTA Y CINCO", while 20 and 30 exactly take only the decenas word
                ' because the units digit is zero.
                letras &= If(numero < 30, "", " Y ") & unidades(numero Mod 10)
            End If
        ElseIf numero >= 10 Then
            ' 10 to 19 are indexed from zero by subtracting 10, so 15 gives especiales(5),
            ' "QUINCE".
            letras &= especiales(numero - 10)
        ElseIf numero > 0 Then
            letras &= unidades(numero)
        End If

        ' Trim drops the trailing space left by the group words, so 1000 gives "MIL" and 2000000
        ' gives "DOS MILLONES".
        Return letras.Trim()

    End Function

    ''' <summary>
    ''' Every successful path sets VarTipoCambio before returning, and failures throw rather than
    ''' returning zero.
    ''' </summary>
    Async Function ActualizarTipoCambioHoy() As Task(Of Decimal)

        Dim tipoCambio As Decimal = 0
        Dim fechaFix As Date = Date.MinValue
        Dim fechaHoy As Date = Date.Today

        ' 🔒 SI ES SÁBADO O DOMINGO
        If fechaHoy.DayOfWeek = DayOfWeek.Saturday OrElse fechaHoy.DayOfWeek = DayOfWeek.Sunday Then

            Using conn As New SqlConnection(GlobalVariables.cstring)
                Await conn.OpenAsync()

                ' On Saturday or Sunday the newest stored row is used whatever its date, and
                ' nothing is fetched or inserted; an empty table leads to the exception below.
                Dim sql = "SELECT TOP 1 TC 
                 FROM TipoCambio 
                 ORDER BY FechaAct DESC"

                Using cmd As New SqlCommand(sql, conn)
                    Dim result = Await cmd.ExecuteScalarAsync()

                    If result IsNot Nothing Then
                        tipoCambio = Convert.ToDecimal(result)
                        GlobalVariables.VarTipoCambio = tipoCambio
                        Return tipoCambio
                    Else
                        Throw New Exception("No existe tipo de cambio registrado en la base.")
                    End If
                End Using
            End Using

        End If

        ' ========================================
        ' 1️⃣ Primero intentamos cargar de BD
        ' ========================================

        Using conn As New SqlConnection(GlobalVariables.cstring)
            Await conn.OpenAsync()

            ' The match uses the database server's current date, while fechaHoy, used later for
            ' the insert, comes from the local clock.
            Dim sql = "SELECT TC FROM TipoCambio WHERE FechaAct = CAST(GETDATE() AS DATE)"

            Using cmd As New SqlCommand(sql, conn)
                Dim result = Await cmd.ExecuteScalarAsync()

                If result IsNot Nothing Then
                    tipoCambio = Convert.ToDecimal(result)
                    GlobalVariables.VarTipoCambio = tipoCambio
                    Return tipoCambio
                End If
            End Using
        End Using

        ' ========================================
        ' 2️⃣ Si no existe → consultamos Banxico
        ' ========================================

        Dim token As String = "YOUR_BANXICO_TOKEN"

        Using client As New HttpClient()

            ' The window runs from eight days ago to yesterday, so a Monday call still reaches the
            ' previous Friday.
            Dim fechaBusquedaFinal = Date.Today.AddDays(-1).ToString("yyyy-MM-dd")
            Dim fechaBusquedaInicio = Date.Today.AddDays(-8).ToString("yyyy-MM-dd")

            Dim url As String = $"{My.Settings.BanxicoUrl}/series/SF43718/datos/{fechaBusquedaInicio}/{fechaBusquedaFinal}?token={token}&mediaType=json"

            Dim response = Await client.GetStringAsync(url)
            Dim jsonDoc = JsonDocument.Parse(response)

            ' Obtener array datos
            Dim datosArray = jsonDoc.RootElement _
                .GetProperty("bmx") _
                .GetProperty("series")(0) _
                .GetProperty("datos")

            ' Walks the returned entries from last to first and stops at the first whose value
            ' isn't "N/E".
            For i = datosArray.GetArrayLength() - 1 To 0 Step -1

                Dim datoTexto = datosArray(i).GetProperty("dato").GetString()

                If datoTexto = "N/E" Then Continue For

                ' The parse result isn't checked, so unparseable text leaves tipoCambio at 0; the
                ' loop still exits, and the check after the Using block throws.
                Decimal.TryParse(datoTexto, tipoCambio)

                ' When the text doesn't match dd/MM/yyyy, TryParseExact sets fechaFix to
                ' Date.MinValue, and that value is what gets stored.
                Date.TryParseExact(
                                    datosArray(i).GetProperty("fecha").GetString(),
                                    "dd/MM/yyyy",
                                    CultureInfo.InvariantCulture,
                                    DateTimeStyles.None,
                                    fechaFix
                     )

                Exit For
            Next

        End Using

        ' This also catches an empty series or one where every entry is "N/E", because tipoCambio
        ' then stays 0.
        If tipoCambio <= 0 Then
            Throw New Exception("No se pudo obtener tipo de cambio de Banxico.")
        End If

        ' ========================================
        ' 3️⃣ Guardamos en BD
        ' ========================================

        Using conn As New SqlConnection(GlobalVariables.cstring)
            Await conn.OpenAsync()

            ' IF NOT EXISTS makes this insert add nothing when a row for the date is already
            ' there, for instance from a concurrent call; this call still returns the value it
            ' fetched.
            Dim sqlInsert = "
                                         IF NOT EXISTS (SELECT 1 FROM TipoCambio WHERE FechaAct = @FechaAct)
                                         BEGIN
                                             INSERT INTO TipoCambio (FechaAct, Mes, TC, FechaFix)
                                             VALUES (@FechaAct, @Mes, @TC, @FechaFix)
                                         END
                                         "

            Using cmd As New SqlCommand(sqlInsert, conn)
                cmd.Parameters.AddWithValue("@FechaAct", fechaHoy)
                ' Mes holds the month name in the language of the current culture.
                cmd.Parameters.AddWithValue("@Mes", fechaHoy.ToString("MMMM"))
                cmd.Parameters.AddWithValue("@TC", tipoCambio)
                cmd.Parameters.AddWithValue("@FechaFix", fechaFix)

                Await cmd.ExecuteNonQueryAsync()
            End Using
        End Using

        ' ========================================
        ' 4️⃣ Actualizamos variable global
        ' ========================================

        GlobalVariables.VarTipoCambio = tipoCambio
        Return tipoCambio

    End Function


End Module
