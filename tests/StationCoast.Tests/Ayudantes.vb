''' <summary>
''' Lo que comparten las pruebas: el hilo de interfaz, el formulario tal como lo muestra el
''' programa, las respuestas a sus diálogos modales y la baliza simulada de stubs/.
''' </summary>
Public Module Ayudantes

    Private ReadOnly trabajos As New Concurrent.BlockingCollection(Of Action)
    Private hiloUI As Thread

    ''' <summary>
    ''' Ejecuta la prueba en el hilo STA de interfaz, uno para todas, con el contexto de WinForms que
    ''' Application.Run da al programa (en Mono ese contexto queda ligado al primer hilo que lo usa).
    ''' Un minuto sin terminar es un fallo.
    ''' </summary>
    Public Sub EnHiloUI(cuerpo As Action)
        SyncLock trabajos
            If hiloUI Is Nothing Then
                hiloUI = New Thread(Sub()
                                        SynchronizationContext.SetSynchronizationContext(New WindowsFormsSynchronizationContext())
                                        For Each trabajo As Action In trabajos.GetConsumingEnumerable()
                                            trabajo()
                                        Next
                                    End Sub) With {.IsBackground = True}
                hiloUI.SetApartmentState(ApartmentState.STA)
                hiloUI.Start()
            End If
        End SyncLock
        Dim fallo As Exception = Nothing
        Dim hecho As New ManualResetEventSlim()
        trabajos.Add(Sub()
                         Try
                             cuerpo()
                         Catch ex As Exception
                             fallo = ex
                         End Try
                         hecho.Set()
                     End Sub)
        If Not hecho.Wait(60000) Then Throw New TimeoutException("The test did not finish in 60 s.")
        If fallo IsNot Nothing Then Runtime.ExceptionServices.ExceptionDispatchInfo.Capture(fallo).Throw()
    End Sub

    'El modo de usuario se lee al cargar el formulario; 0 es el usuario sin modo.
    Public Function AbrirFormulario(Optional modo As MODO_USUARIO = 0) As Form1
        Ajuste("TipoUsuario") = CInt(modo)
        Dim f As New Form1()
        'Al cerrar el formulario de una prueba se cierra su conexión, antes de parar la baliza.
        AddHandler f.HandleDestroyed, Sub() f.ClienteIP.Desconectar()
        f.Show()
        Application.DoEvents()
        Return f
    End Function

    Public Function Ctl(Of T As Control)(f As Form, nombre As String) As T
        Return CType(f.Controls.Find(nombre, True)(0), T)
    End Function

    'Un clic en un control sin PerformClick, como la etiqueta de la versión.
    Public Sub Pulsar(c As Control)
        GetType(Control).GetMethod("OnClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(c, {EventArgs.Empty})
    End Sub

    Public Sub Esperar(condicion As Func(Of Boolean), Optional segundos As Integer = 10)
        Dim limite As Date = Now.AddSeconds(segundos)
        While Not condicion() AndAlso Now < limite
            Application.DoEvents()
            Thread.Sleep(20)
        End While
    End Sub

    Private ReadOnly tipoAjustes As Type = GetType(Form1).Assembly.GetType("StationCoast.My.MySettings")
    Private ReadOnly ajustes As Object = tipoAjustes.GetProperty("Default", BindingFlags.Public Or BindingFlags.Static).GetValue(Nothing)

    Public Property Ajuste(nombre As String) As Object
        Get
            Return tipoAjustes.GetProperty(nombre).GetValue(ajustes)
        End Get
        Set(valor As Object)
            tipoAjustes.GetProperty(nombre).SetValue(ajustes, valor)
        End Set
    End Property

    'Elige IP en la lista de puertos y abre la conexión con la baliza simulada.
    Public Sub ConectarIP(f As Form1, puerto As Integer)
        Ctl(Of ComboBox)(f, "cmbListaPuertos").SelectedItem = "IP"
        Ctl(Of TextBox)(f, "txtIP").Text = "127.0.0.1"
        Ctl(Of NumericUpDown)(f, "nudPuertoClienteIP").Value = puerto
        If Ctl(Of Button)(f, "btnIPConectar").Text = "CLOSE" Then Ctl(Of Button)(f, "btnIPConectar").PerformClick()
        Ctl(Of Button)(f, "btnIPConectar").PerformClick()
        Assert.Equal("CLOSE", Ctl(Of Button)(f, "btnIPConectar").Text)
    End Sub

    Public Function PuertoLibre() As Integer
        Dim l As New TcpListener(Net.IPAddress.Loopback, 0)
        l.Start()
        PuertoLibre = CType(l.LocalEndpoint, Net.IPEndPoint).Port
        l.Stop()
    End Function

End Module

''' <summary>
''' Contesta los diálogos modales que se abren mientras vive: guarda el texto de cada uno y pulsa
''' el botón de la siguiente respuesta (el primero si no quedan). Un diálogo de fichero toma la
''' siguiente respuesta como nombre del fichero.
''' </summary>
Public Class Dialogos
    Implements IDisposable

    Public ReadOnly Textos As New List(Of String)
    Private ReadOnly respuestas As Queue(Of String)
    Private ReadOnly vistos As New HashSet(Of Form)
    Private WithEvents reloj As New Windows.Forms.Timer With {.Interval = 100}

    Public Sub New(ParamArray respuestas() As String)
        Me.respuestas = New Queue(Of String)(respuestas)
        reloj.Start()
    End Sub

    Private Sub reloj_Tick(sender As Object, e As EventArgs) Handles reloj.Tick
        For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
            'Un diálogo se contesta en la vuelta siguiente a la que lo ve abierto, ya listo.
            If Not f.Modal OrElse Not f.Visible OrElse vistos.Add(f) Then Continue For
            Dim respuesta As String = If(respuestas.Count > 0, respuestas.Dequeue(), Nothing)
            Dim texto As FieldInfo = f.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
            If texto IsNot Nothing Then
                Textos.Add(texto.GetValue(f))
            ElseIf f.Text = "Save As" OrElse f.Text = "Open" Then
                Textos.Add(f.Text)
                f.Controls.OfType(Of ComboBox)().First(Function(c) c.GetType() Is GetType(ComboBox) AndAlso Not c.Text.Contains("(*.")).Text = respuesta
                respuesta = If(f.Text = "Open", "Open", "Save")
            Else
                Textos.Add(String.Join(" | ", f.Controls.Cast(Of Control)().Select(Function(c) c.Text)))
            End If
            Dim botones = f.Controls.OfType(Of Button)()
            If respuesta Is Nothing Then botones.First().PerformClick() Else botones.First(Function(b) b.Text = respuesta).PerformClick()
        Next
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        reloj.Dispose()
    End Sub
End Class

''' <summary>
''' La baliza simulada de stubs/ en un puerto libre de 127.0.0.1, con su salida (una línea por trama)
''' y su memoria leída por el protocolo con las funciones de tramas del programa.
''' </summary>
Public Class Baliza
    Implements IDisposable

    Public ReadOnly Puerto As Integer = PuertoLibre()
    Private ReadOnly salida As New List(Of String)
    Private ReadOnly proceso As Process

    Public Sub New(Optional memoria As Byte() = Nothing)
        Dim exe As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "../../../../../stubs/BalizaSimulada/bin/Debug/net48/BalizaSimulada.exe")
        Dim argumentos As String = """" & Path.GetFullPath(exe) & """ " & Puerto
        If memoria IsNot Nothing Then
            Dim imagen As String = Path.GetTempFileName()
            File.WriteAllBytes(imagen, memoria)
            argumentos &= " """ & imagen & """"
        End If
        proceso = Process.Start(New ProcessStartInfo("mono", argumentos) With {.UseShellExecute = False, .RedirectStandardOutput = True})
        AddHandler proceso.OutputDataReceived, Sub(s, e) If e.Data IsNot Nothing Then SyncLock salida : salida.Add(e.Data) : End SyncLock
        proceso.BeginOutputReadLine()
        Esperar(Function() Lineas().Any(Function(l) l.StartsWith("listening")), 20)
    End Sub

    Public Function Lineas() As List(Of String)
        SyncLock salida
            Return salida.ToList()
        End SyncLock
    End Function

    'Tramas atendidas: las líneas de lectura y escritura.
    Public Function Tramas() As Integer
        Return Lineas().Where(Function(l) l.StartsWith("read") OrElse l.StartsWith("write")).Count()
    End Function

    'Los 190 bytes de memoria; el programa debe haber cerrado antes su conexión.
    Public Function LeerMemoria() As Byte()
        Dim memoria As New List(Of Byte)
        Using cliente As New TcpClient("127.0.0.1", Puerto)
            Dim flujo As NetworkStream = cliente.GetStream()
            flujo.ReadTimeout = 5000
            For Each bloque In {({0, 112}), ({112, 78})}
                Dim peticion As Byte() = MontarTrama_EscrituraGeneral(0, 0, {CByte(bloque(1))}, bloque(0))
                flujo.Write(peticion, 0, peticion.Length)
                Dim respuesta(11 + bloque(1) + 2 - 1) As Byte
                Dim leidos As Integer = 0
                While leidos < respuesta.Length
                    leidos += flujo.Read(respuesta, leidos, respuesta.Length - leidos)
                End While
                memoria.AddRange(respuesta.Skip(11).Take(bloque(1)))
            Next
        End Using
        Return memoria.ToArray()
    End Function

    Public Sub Parar()
        If Not proceso.HasExited Then proceso.Kill()
        proceso.WaitForExit()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Parar()
    End Sub
End Class
