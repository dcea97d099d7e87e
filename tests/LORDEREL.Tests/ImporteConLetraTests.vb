''' <summary>
''' Checks two shared helpers. ImporteConLetra writes an amount in Spanish words, adds the cents as
''' nn/100, and picks an ending from the currency text: PESOS with M.N., DÓLARES with USD, and
''' nothing for other text. The cases cover MILLÓN against MILLONES and CIEN against CIENTO.
''' Redimensionar shrinks a bitmap to fit a bounding box.
''' </summary>
Public Class ImporteConLetraTests

    <Fact>
    Public Sub PesosLlevanCentavosYMN()
        Assert.Equal("MIL DOSCIENTOS TREINTA Y CUATRO PESOS 56/100 M.N.", ObtieneTCDOF.ImporteConLetra(1234.56D, "Pesos - MXN "))
        Assert.Equal("UN MILLÓN PESOS 00/100 M.N.", ObtieneTCDOF.ImporteConLetra(1000000D, "PESOS - MXN"))
        Assert.Equal("UN MILLÓN QUINIENTOS MIL PESOS 00/100 M.N.", ObtieneTCDOF.ImporteConLetra(1500000D, "PESOS - MXN"))
    End Sub

    <Fact>
    Public Sub DolaresYCienExacto()
        Assert.Equal("CIEN DÓLARES 00/100 USD", ObtieneTCDOF.ImporteConLetra(100D, "DOLAR - USD"))
    End Sub

    <Fact>
    Public Sub OtraMonedaYCienEnLosMiles()
        Assert.Equal("MIL CIEN 05/100", ObtieneTCDOF.ImporteConLetra(1100.05D, "EURO"))
        Assert.Equal("DOS MILLONES CIENTO UN MIL QUINCE 00/100", ObtieneTCDOF.ImporteConLetra(2101015D, "EURO"))
        Assert.Equal("VEINTIUN MILLONES TREINTA Y UN MIL VEINTIDOS 00/100", ObtieneTCDOF.ImporteConLetra(21031022D, "EURO"))
    End Sub

End Class

''' <summary>
''' Redimensionar scales by whichever bound is tighter. For 1600x1200 into 400x999 the factor is
''' 400/1600 = 0.25, which gives 400x300. For 100x200 into 999x50 the factor is 50/200, which gives
''' 25x50.
''' </summary>
Public Class RedimensionarTests

    <Fact>
    Public Sub ElLadoLargoManda()
        Dim Ancha = GlobalVariables.Redimensionar(New Bitmap(1600, 1200), 400, 999)
        Assert.Equal(New Size(400, 300), Ancha.Size)
        Dim Alta = GlobalVariables.Redimensionar(New Bitmap(100, 200), 999, 50)
        Assert.Equal(New Size(25, 50), Alta.Size)
    End Sub

End Class
