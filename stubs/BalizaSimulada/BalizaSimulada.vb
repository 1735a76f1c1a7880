' Stand-in for the beacon device (the physical "baliza" can't be had here).
' Used by the README start command and by the tests: it listens on 127.0.0.1:<port>
' and answers read/write frames as described in PROTOCOL.md (190-byte memory).
Module BalizaSimulada

    Const TAM_MEMORIA As Integer = 190
    Dim memoria(TAM_MEMORIA - 1) As Byte

    Function Crc16(datos As Byte(), longitud As Integer) As Integer
        ' CRC-16/CCITT-FALSE: poly 0x1021, init 0xFFFF, no reflection, no final xor
        Dim crc As Integer = &HFFFF
        For i As Integer = 0 To longitud - 1
            crc = crc Xor (CInt(datos(i)) << 8)
            For b As Integer = 1 To 8
                If (crc And &H8000) <> 0 Then
                    crc = ((crc << 1) Xor &H1021) And &HFFFF
                Else
                    crc = (crc << 1) And &HFFFF
                End If
            Next
        Next
        Return crc
    End Function

    Function MontarRespuesta(trama As Byte(), hecho As Boolean, carga As Byte()) As Byte()
        Dim n As Integer = 11 + carga.Length + 2
        Dim resp(n - 1) As Byte
        resp(0) = 35
        Encoding.ASCII.GetBytes("RSP").CopyTo(resp, 1)
        resp(4) = CByte(n)
        Array.Copy(trama, 5, resp, 5, 5)
        resp(10) = If(hecho, CByte(1), CByte(0))
        carga.CopyTo(resp, 11)
        Dim crc As Integer = Crc16(resp, n - 2)
        resp(n - 2) = CByte(crc >> 8)
        resp(n - 1) = CByte(crc And &HFF)
        Return resp
    End Function

    Function Atender(trama As Byte()) As Byte()
        Dim n As Integer = trama.Length
        Dim crc As Integer = Crc16(trama, n - 2)
        If trama(n - 2) <> (crc >> 8) OrElse trama(n - 1) <> (crc And &HFF) Then
            Console.WriteLine("bad crc, ignored")
            Return Nothing
        End If
        Dim comando As Integer = trama(5)
        Dim posicion As Integer = (CInt(trama(7)) << 16) Or (CInt(trama(8)) << 8) Or trama(9)
        Dim carga(n - 14) As Byte
        Array.Copy(trama, 11, carga, 0, n - 13)
        If comando = 1 Then
            If posicion + carga.Length > TAM_MEMORIA Then
                Console.WriteLine("write pos=" & posicion & " len=" & carga.Length & " refused")
                Return MontarRespuesta(trama, False, New Byte() {})
            End If
            carga.CopyTo(memoria, posicion)
            Console.WriteLine("write pos=" & posicion & " len=" & carga.Length & " ok")
            Return MontarRespuesta(trama, True, New Byte() {})
        ElseIf comando = 0 Then
            Dim cuantos As Integer = If(carga.Length > 0, CInt(carga(0)), -1)
            If cuantos < 0 OrElse posicion + cuantos > TAM_MEMORIA OrElse cuantos > 255 - 13 Then
                Console.WriteLine("read pos=" & posicion & " len=" & cuantos & " refused")
                Return MontarRespuesta(trama, False, New Byte() {})
            End If
            Dim datos(cuantos - 1) As Byte
            Array.Copy(memoria, posicion, datos, 0, cuantos)
            Console.WriteLine("read pos=" & posicion & " len=" & cuantos & " ok")
            Return MontarRespuesta(trama, True, datos)
        End If
        Console.WriteLine("unknown command " & comando & ", refused")
        Return MontarRespuesta(trama, False, New Byte() {})
    End Function

    Sub Main(args As String())
        Dim puerto As Integer = Integer.Parse(args(0))
        For i As Integer = 0 To TAM_MEMORIA - 1
            memoria(i) = &HFF
        Next
        If args.Length > 1 Then
            Dim imagen As Byte() = File.ReadAllBytes(args(1))
            Array.Copy(imagen, memoria, Math.Min(imagen.Length, TAM_MEMORIA))
        End If
        Dim oyente As New TcpListener(IPAddress.Loopback, puerto)
        oyente.Start()
        Console.WriteLine("listening on 127.0.0.1:" & puerto)
        Console.Out.Flush()
        Do
            Using cliente As TcpClient = oyente.AcceptTcpClient()
                Console.WriteLine("client connected")
                Console.Out.Flush()
                Dim flujo As NetworkStream = cliente.GetStream()
                Dim bufer As New List(Of Byte)
                Dim lectura(1023) As Byte
                Try
                    Do
                        Dim leidos As Integer = flujo.Read(lectura, 0, lectura.Length)
                        If leidos <= 0 Then Exit Do
                        bufer.AddRange(lectura.Take(leidos))
                        Do
                            ' resync: drop bytes up to the next '#'
                            Dim inicio As Integer = bufer.IndexOf(35)
                            If inicio < 0 Then bufer.Clear() : Exit Do
                            If inicio > 0 Then bufer.RemoveRange(0, inicio)
                            If bufer.Count < 5 Then Exit Do
                            Dim n As Integer = bufer(4)
                            If Encoding.ASCII.GetString(bufer.ToArray(), 1, 3) <> "REQ" OrElse n < 13 Then
                                Console.WriteLine("bad header, ignored")
                                bufer.RemoveAt(0)
                                Continue Do
                            End If
                            If bufer.Count < n Then Exit Do
                            Dim trama As Byte() = bufer.GetRange(0, n).ToArray()
                            bufer.RemoveRange(0, n)
                            Dim resp As Byte() = Atender(trama)
                            If resp IsNot Nothing Then flujo.Write(resp, 0, resp.Length)
                            Console.Out.Flush()
                        Loop
                        Console.Out.Flush()
                    Loop
                Catch ex As IOException
                    Console.WriteLine("connection error: " & ex.Message)
                End Try
                Console.WriteLine("client disconnected")
                Console.Out.Flush()
            End Using
        Loop
    End Sub

End Module
