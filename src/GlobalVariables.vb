' Holds process-wide Shared state and two image helpers. The two connection strings are computed
' once, when the class is first touched, by passing the stored settings values through
' Desencriptar. The other Public Shared fields have no logic and keep whatever any caller last
' assigned. Redimensionar scales an image to fit the requested width or height while keeping its
' proportions, draws it into a new 24-bit bitmap, encodes that as JPEG in memory and decodes the
' bytes through ByteArrayToImage.
Imports System.Data.SqlClient
Imports System.Net.WebRequestMethods
Imports System.IO
Imports System.Math
Public Class GlobalVariables
    ''' <summary>
    ''' Shared initializer that runs before the class is first used, so an exception from
    ''' Desencriptar surfaces as a TypeInitializationException on whichever member is touched first.
    ''' </summary>
    Public Shared cstring As String = Desencriptar(My.Settings.ConnString)
    Public Shared cstringDOS As String = Desencriptar(My.Settings.ConnStringLoc) '*** GUARDA LA CADENA DE CONEXION DE la TABLA LOCAL
    Public Shared VarSession As Boolean
    Public Shared VarContinuar As Boolean
    ''' <summary>
    ''' Read by frmAccesoConfig.Acceso to decide whether the login form closes before or after
    ''' frmConfig is shown.
    ''' </summary>
    Public Shared varConfig As Boolean
    Public Shared VarAbrirForm As Boolean
    Public Shared varReporteConsulta As Integer
    Public Shared VarEmailEstatus As Boolean
    Public Shared VarTipoCambio As Decimal
    Public Shared VarInsertar As Boolean
    Public Shared VarID As Integer
    Public Shared Alerta As Boolean
    Public Shared VarClaveOK As Boolean
    Public Shared VarOpcion As String
    Public Shared varServidorBD As String
    Public Shared varUsuarioAcceso As String
    Public Shared VarUsuario As String = Nothing
    Public Shared VarNombreUsuario As String = Nothing
    Public Shared VarEmail As String = Nothing
    Public Shared VarNivel As String = Nothing
    Public Shared VarPassword As String = Nothing
    Public Shared VArClaveBusqueda As String
    Public Shared VarNombreForm As String = Nothing
    Public Shared varCriterioConsulta As String = Nothing
    Public Shared varCriterioConsultaDOS As String = Nothing '*** GUARDA EL CRITERIO DE CONSULTA DE LA TABLA LOCAL
    Public Shared VarUpload As Boolean
    Public Shared VarNombreProv As String = Nothing
    Public Shared varTipoReporte As String
    Public Shared VarAnoNac As Int32
    Public Shared VarMesNac As Int32
    Public Shared VarDiaNac As Int32
    Public Shared FecHasta As String
    Public Shared FecDesde As String
    Public Shared TipoFec As String
    Public Shared TipoReg As String
    Public Shared ArtEnt As Double
    Public Shared TotalartEnt As Double
    Public Shared ArtSal As Double
    Public Shared TotalArtSal As Double
    Public Shared varConsulta As Int32
    Public Shared ReportPath As String
    Public Shared ReportSQL As String
    Public Shared ReportDs As String
    Public Shared ReportTitle As String
    Public Shared VarComprador As String = Nothing 'COMPRADOR DEL PROVEEDOR
    Public Shared VarOrigenAjuste As String
    Public Shared TipoAjuste As String
    Public Shared VarCodigo As String = Nothing
    Public Shared VarCodigoBar As String
    Public Shared VarPeriodo As String
    Public Shared VarDesde As String
    Public Shared VarHasta As String
    Public Shared MasterDetailV As Boolean
    Public Shared ReportPathV As String
    Public Shared ReportSQLV As String
    Public Shared ReportSQL2V As String
    Public Shared ReportDsV As String
    Public Shared ReportDs2V As String
    Public Shared ReportTitleV As String
    ''' <summary>
    ''' Fields from here on come in sets of a FromHist flag, a number and an Edit flag for each kind
    ''' of record (SKU, Req, OCP, Recep, Sal, CR).
    ''' </summary>
    Public Shared SKUFromHist As Boolean
    Public Shared NoRegSKU As Integer
    Public Shared EditoRegSKU As Boolean
    Public Shared ReqFromHist As Boolean
    Public Shared NoReq As Integer
    Public Shared NumsReq As String
    Public Shared EditRegReq As Boolean
    Public Shared OCPFromHist As Boolean
    Public Shared NoOCP As Integer
    Public Shared EditRegOCP As Boolean
    Public Shared NoEval As Integer
    Public Shared VarFormatoReporte As String
    Public Shared RecepFromHist As Boolean
    Public Shared NoRecep As Integer
    Public Shared EditRegRecep As Boolean
    Public Shared SalFromHist As Boolean
    Public Shared NoSalida As Integer
    Public Shared EditRegSal As Boolean
    Public Shared VarExistenciaC As Double
    Public Shared VarExistenciaV As Double
    Public Shared CRFromHist As Boolean
    Public Shared NoDoc As Integer
    Public Shared EditRegCR As Boolean
    Public Shared MonedaTexto As String

    Public Shared Function Redimensionar(ByVal imagen As Image, ByVal ancho As Int32, ByVal alto As Int32) As Image
        ' The longer side keeps its requested size and the other is recomputed from the aspect
        ' ratio. For example, 800x600 with 200x200 requested keeps ancho=200 and sets
        ' alto=600*200/800=150. A square image takes the Else branch, so ancho becomes alto. The /
        ' operator yields a Double that is rounded when stored back into the Int32.
        If imagen.Width > imagen.Height Then
            alto = (imagen.Height * ancho) / imagen.Width
        Else
            ancho = (imagen.Width * alto) / imagen.Height
        End If

        Dim img As Image = imagen
        ' 24bpp has no alpha channel, so any transparency in the source is lost. The 150 DPI
        ' setting changes only resolution metadata, not the pixel size.
        Dim bmp As Bitmap = New Bitmap(ancho, alto, Imaging.PixelFormat.Format24bppRgb)
        bmp.SetResolution(150, 150)

        Dim g As Graphics = Graphics.FromImage(bmp)
        g.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias
        g.InterpolationMode = Drawing2D.InterpolationMode.HighQualityBicubic
        g.PixelOffsetMode = Drawing2D.PixelOffsetMode.HighQuality

        g.DrawImage(img, New Rectangle(0, 0, ancho, alto), 0, 0, imagen.Width, imagen.Height, GraphicsUnit.Pixel)

        Dim mstream As New System.IO.MemoryStream()
        bmp.Save(mstream, System.Drawing.Imaging.ImageFormat.Jpeg)

        ' Disposes the caller's image, since img is the same reference, so callers must use the
        ' returned Image and not the argument afterwards.
        imagen.Dispose()
        img.Dispose()
        bmp.Dispose()
        g.Dispose()

        ' GetBuffer hands over the stream's backing array without copying. The result is decoded
        ' from those JPEG bytes, so it does not depend on the disposed bitmap.
        Return ByteArrayToImage(mstream.GetBuffer())
    End Function

    Public Shared Function ByteArrayToImage(ByVal arregloDeBytes As Byte()) As Image
        ' The stream is left open because an Image created by FromStream keeps reading from its
        ' stream for as long as the image lives.
        Dim streamDeMemoria As New System.IO.MemoryStream(arregloDeBytes)
        Return Image.FromStream(streamDeMemoria)
    End Function

End Class
