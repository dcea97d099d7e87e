Imports System.IO
Imports System.Reflection
Imports System.Text

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Starts the stand-ins once for the whole run, on the test ports: the SQL
''' Server replacement on a fresh database, Banxico's with a rates file the tests write, and the
''' mail server, whose output the tests read.
''' </summary>
Public Module Entorno

    Public ReadOnly Raiz As String = BuscarRaiz()
    ''' <summary>
    ''' The program's default form instances (FrmMain, frmMail, ...), as its own code reaches them.
    ''' </summary>
    Friend ReadOnly Formas As Global.LORDEREL.My.MyProject.MyForms = Global.LORDEREL.My.MyProject.Forms
    Public ReadOnly Tasas As String = Path.Combine(Path.GetTempPath(), "lorderel-tasas.txt")
    Private ReadOnly Correo As New StringBuilder
    Private SmtpProceso As Process
    Private Iniciado As Boolean

    Private Function BuscarRaiz() As String
        Dim Dir = AppDomain.CurrentDomain.BaseDirectory
        Do Until File.Exists(Path.Combine(Dir, "db", "LORDEREL.sql"))
            Dir = Path.GetDirectoryName(Dir.TrimEnd(Path.DirectorySeparatorChar))
        Loop
        Return Dir
    End Function

    Public Sub Iniciar()
        If Iniciado Then Exit Sub
        Iniciado = True
        ' Under Mono the settings come from the running executable's config, the test runner's
        ' here, so the tests point the program at the stand-ins' test ports themselves.
        Dim Ajustes = Global.LORDEREL.My.MySettings.Default
        Ajustes("ConnString") = "Data Source=127.0.0.1,14331;Initial Catalog=LORDEREL;User ID=lorderel;Password=lorderel"
        cstring = Ajustes.ConnString
        Ajustes("BanxicoUrl") = "http://127.0.0.1:18081/SieAPIRest/service/v1"
        Ajustes("SmtpPort") = 2526
        Directory.SetCurrentDirectory(AppDomain.CurrentDomain.BaseDirectory)
        Directory.CreateDirectory("C:/LORDEREL/PDFs")
        Directory.CreateDirectory("C:/LANSANOR-ERP/PDFs")
        Dim Base = Path.Combine(Path.GetTempPath(), "lorderel-test-" & Process.GetCurrentProcess().Id & ".db")
        File.Delete(Base)
        File.WriteAllText(Tasas, "")
        Arrancar("dotnet", String.Join(" ", Stub("SqlServer"), "14331", Base, Path.Combine(Raiz, "db", "LORDEREL.sql"), Path.Combine(Raiz, "stubs", "SqlServer", "seed.sql")), 14331)
        Arrancar("dotnet", String.Join(" ", Stub("Banxico"), "18081", Tasas), 18081)
        IniciarCorreo()
        AddHandler AppDomain.CurrentDomain.ProcessExit, Sub() Procesos.ForEach(Sub(p) If Not p.HasExited Then p.Kill())
    End Sub

    Private Function Stub(Nombre As String) As String
        Return Path.Combine(Raiz, "stubs", Nombre, "bin", "Release", "net10.0", Nombre & ".dll")
    End Function

    Private ReadOnly Procesos As New List(Of Process)

    ''' <summary>
    ''' Starts a program and waits until its port takes connections.
    ''' </summary>
    Private Function Arrancar(Programa As String, Argumentos As String, Puerto As Integer, Optional Salida As StringBuilder = Nothing) As Process
        Dim Info As New ProcessStartInfo(Programa, Argumentos) With {.UseShellExecute = False, .RedirectStandardOutput = True, .RedirectStandardError = True}
        Dim P = Process.Start(Info)
        Procesos.Add(P)
        Dim Leer = Sub(s As Object, e As DataReceivedEventArgs)
                       If e.Data Is Nothing Then Exit Sub
                       SyncLock Procesos
                           File.AppendAllText(Path.Combine(Path.GetTempPath(), "lorderel-stubs.log"), e.Data & vbLf)
                       End SyncLock
                       If Salida IsNot Nothing Then SyncLock Salida : Salida.AppendLine(e.Data) : End SyncLock
                   End Sub
        AddHandler P.OutputDataReceived, Leer
        AddHandler P.ErrorDataReceived, Leer
        P.BeginOutputReadLine()
        P.BeginErrorReadLine()
        For Intento = 1 To 600
            Try
                Using Cliente As New Net.Sockets.TcpClient("127.0.0.1", Puerto)
                    Return P
                End Using
            Catch ex As Net.Sockets.SocketException
                If P.HasExited Then Exit For
                Threading.Thread.Sleep(100)
            End Try
        Next
        Throw New Exception(Programa & " " & Argumentos & " did not start")
    End Function

    ''' <summary>
    ''' Debian's aiosmtpd on the mail port; it prints every message it takes.
    ''' </summary>
    Public Sub IniciarCorreo()
        SmtpProceso = Arrancar("/usr/bin/python3", "-u -m aiosmtpd -n -l 127.0.0.1:2526", 2526, Correo)
    End Sub

    Public Sub DetenerCorreo()
        SmtpProceso.Kill()
        SmtpProceso.WaitForExit()
    End Sub

    ''' <summary>
    ''' What the mail server has printed so far.
    ''' </summary>
    Public Function CorreoRecibido() As String
        SyncLock Correo
            Return Correo.ToString()
        End SyncLock
    End Function

    ''' <summary>
    ''' Pumps the form events until the condition holds (work the program awaits goes on there).
    ''' </summary>
    Public Sub Esperar(Condicion As Func(Of Boolean))
        Dim Limite = Date.Now.AddSeconds(30)
        Do Until Condicion()
            If Date.Now > Limite Then Throw New TimeoutException()
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        Loop
    End Sub

    ''' <summary>
    ''' Clicks a control as the user does, pictures included (they have no PerformClick); "OnDoubleClick"
    ''' double-clicks it.
    ''' </summary>
    Public Sub Clic(Control As Control, Optional Evento As String = "OnClick")
        GetType(Control).GetMethod(Evento, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(Control, {EventArgs.Empty})
    End Sub

    ''' <summary>Raises a user's event on a control, e.g. "OnLeave" or "OnSelectionChangeCommitted".</summary>
    Public Sub Evento(Control As Control, Nombre As String, Args As EventArgs)
        Control.GetType().GetMethod(Nombre, BindingFlags.NonPublic Or BindingFlags.Instance, Nothing, {Args.GetType()}, Nothing).Invoke(Control, {Args})
    End Sub

    ''' <summary>
    ''' Double-clicks a grid's cell the way Mono delivers a user's double-click: once the program has
    ''' gone idle, with the pointer over the cell, the grid takes a press, a release, a second press
    ''' and a release.
    ''' </summary>
    Public Sub DobleClic(Celda As DataGridViewCell)
        Application.RaiseIdle(EventArgs.Empty)
        Dim Grid = Celda.DataGridView
        Dim Area = Grid.GetCellDisplayRectangle(Celda.ColumnIndex, Celda.RowIndex, False)
        Dim Punto As New Point(Area.X + Area.Width \ 2, Area.Y + Area.Height \ 2)
        Cursor.Position = Grid.PointToScreen(Punto)
        Dim WndProc = GetType(Control).GetMethod("WndProc", BindingFlags.NonPublic Or BindingFlags.Instance)
        For Each Mensaje In {&H201, &H202, &H203, &H202}
            WndProc.Invoke(Grid, {Message.Create(Grid.Handle, Mensaje, IntPtr.Zero, New IntPtr(Punto.Y << 16 Or Punto.X))})
        Next
    End Sub

    ''' <summary>
    ''' Types into a grid's cell as the user does: the cell becomes current and its editing control
    ''' takes the text; the edit ends unless Terminar is False. A grid's new row is Rows(NewRowIndex).
    ''' </summary>
    Public Sub Teclear(Celda As DataGridViewCell, Texto As String, Optional Terminar As Boolean = True)
        Dim Grid = Celda.DataGridView
        Grid.CurrentCell = Celda
        Grid.BeginEdit(True)
        Grid.EditingControl.Text = Texto
        If Terminar Then Grid.EndEdit()
    End Sub

    ''' <summary>Picks an item of a combo as the user does.</summary>
    Public Sub Elegir(Combo As ComboBox, Texto As String)
        Combo.SelectedIndex = Combo.FindStringExact(Texto)
        Evento(Combo, "OnSelectionChangeCommitted", EventArgs.Empty)
    End Sub

    ''' <summary>
    ''' Logs in through a new FrmLogin as the user does; waits for the main menu, or for a message when
    ''' the dialogs are given.
    ''' </summary>
    Public Function Entrar(Usuario As String, Clave As String, Optional d As Dialogos = Nothing) As FrmLogin
        Dim Login As New FrmLogin
        Login.Show()
        Login.txtUsuario.Text = Usuario
        Login.txtPassword.Text = Clave
        Login.btnLogin.PerformClick()
        Esperar(Function() Formas.FrmMain.Visible OrElse (d IsNot Nothing AndAlso d.Mensajes.Count > 0))
        Return Login
    End Function

End Module

''' <summary>
''' Answers the modal dialogs a test opens: while it lives, every message box is recorded and
''' closed with the given answer, and every form of a registered kind is handed to its action.
''' </summary>
Public Class Dialogos
    Implements IDisposable

    Private WithEvents Reloj As New Timer With {.Interval = 100}
    Public ReadOnly Mensajes As New List(Of String)
    Public Respuesta As DialogResult = DialogResult.OK
    Private ReadOnly Acciones As New Dictionary(Of Type, Action(Of Form))
    Private ReadOnly Esperando As New Dictionary(Of Form, Date)

    Public Sub New()
        Reloj.Start()
    End Sub

    Public Sub Al(Of T As Form)(Accion As Action(Of T))
        Acciones(GetType(T)) = Sub(f) Accion(CType(f, T))
    End Sub

    ''' <summary>
    ''' The next key dialog (FrmAcceso) gets this key typed and applied.
    ''' </summary>
    Public Sub Clave(Texto As String)
        Al(Of FrmAcceso)(Sub(f)
                             f.txtPassword.Text = Texto
                             f.btnLogin.PerformClick()
                         End Sub)
    End Sub

    Private Sub Reloj_Tick(sender As Object, e As EventArgs) Handles Reloj.Tick
        For Each f In Application.OpenForms.Cast(Of Form)().ToList()
            If f.GetType().Name = "MessageBoxForm" AndAlso f.Visible AndAlso f.DialogResult = DialogResult.None Then
                Mensajes.Add(CStr(f.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f)))
                f.DialogResult = Respuesta
            ElseIf Acciones.ContainsKey(f.GetType()) AndAlso f.Visible AndAlso f.Modal Then
                Dim Accion = Acciones(f.GetType())
                Acciones.Remove(f.GetType())
                ' Run after this tick returns, so a message box the action opens still gets answered.
                f.BeginInvoke(Accion, f)
            ElseIf f.Modal AndAlso f.Visible Then
                ' A dialog the test did not expect is closed after a while, so the test fails
                ' instead of waiting for ever.
                If Not Esperando.ContainsKey(f) Then Esperando(f) = Date.Now
                If Date.Now - Esperando(f) > TimeSpan.FromSeconds(20) Then
                    Mensajes.Add("Sin respuesta: " & f.Name)
                    f.Close()
                End If
            End If
        Next
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Reloj.Dispose()
    End Sub

End Class
