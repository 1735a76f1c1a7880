Imports System.Net.Sockets

''' <summary>
''' Cliente TCP con la baliza. Los datos recibidos y el cierre por parte del servidor se avisan con
''' eventos que se lanzan desde el hilo de recepción.
''' </summary>
Public Class clsCliente

    Public Event DatosRecibidos(ByVal datos() As Byte)
    Public Event ConexionTerminada()

    Public Property IPDelHost As String = ""
    Public Property PuertoDelHost As Integer
    ''' <summary>Milisegundos que se espera a establecer la conexión.</summary>
    Public Property TimeoutComunicaciones As Integer = 20000

    Private mvarCliente As TcpClient
    Private mvarStream As NetworkStream
    'Hilo de la interfaz que conectó: los datos recibidos se le entregan en orden, sin carreras.
    Private mvarContexto As Threading.SynchronizationContext

    Public ReadOnly Property EstoyConectado As Boolean
        Get
            Return mvarCliente IsNot Nothing AndAlso mvarCliente.Connected
        End Get
    End Property

    Public Function Conectar(ByRef errores As String) As Boolean
        Try
            Desconectar()
            mvarCliente = New TcpClient()
            If Not mvarCliente.ConnectAsync(IPDelHost, PuertoDelHost).Wait(TimeoutComunicaciones) Then
                mvarCliente.Close()
                errores = "Connection timeout (" & IPDelHost & ":" & PuertoDelHost & ")."
                Return False
            End If
            mvarStream = mvarCliente.GetStream()
            mvarContexto = Threading.SynchronizationContext.Current
            Dim hilo As New Threading.Thread(AddressOf Recibir)
            hilo.IsBackground = True
            hilo.Start(mvarCliente)
            Return True
        Catch ex As Exception
            errores = If(ex.InnerException, ex).Message
            mvarCliente = Nothing
            Return False
        End Try
    End Function

    Public Sub EnviarDatos(ByVal datos() As Byte)
        mvarStream.Write(datos, 0, datos.Length)
    End Sub

    Public Sub Desconectar()
        'Se olvida antes de cerrarlo, para que su hilo de recepción no lo tome por un cierre del servidor.
        Dim cliente As TcpClient = mvarCliente
        mvarCliente = Nothing
        If cliente IsNot Nothing Then cliente.Close()
    End Sub

    Private Sub Entregar(ByVal datos() As Byte)
        If mvarContexto Is Nothing Then
            RaiseEvent DatosRecibidos(datos)
        Else
            mvarContexto.Post(Sub(d) RaiseEvent DatosRecibidos(CType(d, Byte())), datos)
        End If
    End Sub

    ''' <summary>
    ''' Bucle de recepción de una conexión. Cero bytes leídos significa que el servidor cerró; una
    ''' excepción tras Desconectar no se avisa, porque el cliente ya no es el actual.
    ''' </summary>
    Private Sub Recibir(ByVal cliente As Object)
        Dim buffer(1023) As Byte
        Dim leidos As Integer
        Try
            Dim stream As NetworkStream = CType(cliente, TcpClient).GetStream()
            Do
                leidos = stream.Read(buffer, 0, buffer.Length)
                If leidos > 0 Then Entregar(buffer.Take(leidos).ToArray())
            Loop While leidos > 0
        Catch ex As Exception
        End Try
        If cliente Is mvarCliente Then
            Desconectar()
            RaiseEvent ConexionTerminada()
        End If
    End Sub

End Class
