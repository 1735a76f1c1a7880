' Reads a device's settings over a TCP client or a serial port and keeps the form's input controls
' consistent. Lectura_Baliza checks that a channel is usable, disables the form, clears the
' controls and calls Montar_y_EnviarTrama, then restores the form and closes the serial port.
' EnviarTrama_EsperarRespuesta sends a frame with EnviarTramaPorCanal, then polls the shared
' buffer mvarDatosRecibidosCOM until a reply can be cut out by FiltrarInicioTrama_VerificarTrama
' and accepted by Verificar_Trama. It retries until a reply is accepted or its time runs out. The
' remaining handlers save the chosen port, toggle panels and replace empty numeric fields with
' zero.
Imports System.IO.Ports
Imports System.Runtime.InteropServices
Imports System.Text
Imports System.Threading
Imports System.Net.Sockets

Partial Public Class Form1
    Inherits Form

    ''' <summary>
    ''' Returns Valor clamped to the control's limits as a string, telling the user when it was
    ''' changed. Any control other than NumericUpDown or ComboBox gives 0, and so does any exception.
    ''' </summary>
    Public Function Verificar_Limites_Control(Valor As String, Ctrl As Control, Nombre As String) As String

        Try
            If TypeOf (Ctrl) Is NumericUpDown Then
                Dim nupControl As NumericUpDown = CType(Ctrl, NumericUpDown)

                ' A non-numeric value is replaced by Minimum, or by 0 when Minimum is below 0. For
                ' example, with Minimum -5 it returns 0, and with Minimum 3 it returns 3.
                If Not IsNumeric(Valor) Then
                    MsgBox(Nombre & ": Value out of range: " & Valor & "  [" & nupControl.Minimum & "," & nupControl.Maximum & "]. " & vbNewLine & "Will be replaced by " & Math.Max(0, nupControl.Minimum), vbExclamation)
                    Return Math.Max(0, nupControl.Minimum)
                End If

                ' Valor is a string, so each comparison converts it to a number. With limits
                ' [0,100], "150" becomes "100" and "-4" becomes "0", while "42" comes back
                ' unchanged.
                If Valor < nupControl.Minimum Then
                    MsgBox(Nombre & ": Value out of range: " & Valor & "  [" & nupControl.Minimum & "," & nupControl.Maximum & "]. " & vbNewLine & "Will be replaced by " & nupControl.Minimum, vbExclamation)
                    Valor = nupControl.Minimum
                ElseIf Valor > nupControl.Maximum Or Double.IsNaN(Valor) Or Single.IsNaN(Valor) Then
                    MsgBox(Nombre & ": Value out of range: " & Valor & "  [" & nupControl.Minimum & "," & nupControl.Maximum & "]. " & vbNewLine & "Will be replaced by " & nupControl.Maximum, vbExclamation)
                    Valor = nupControl.Maximum
                End If
                Return Valor
            ElseIf TypeOf (Ctrl) Is ComboBox Then
                Dim cmbControl As ComboBox = CType(Ctrl, ComboBox)

                ' The value is kept when it is below the item count or when it is negative. With 3
                ' items, "2" and "-1" pass unchanged, while "3" or "7" become 0.
                If Not (Valor < cmbControl.Items.Count Or Valor < 0) Then
                    MsgBox("The index cannot be higher than the maximum allowed. will be replaced by: " & 0 & " (" & Nombre & ")", vbExclamation)
                    Valor = 0
                End If
                Return Valor
            End If
            Return 0
        Catch ex As Exception
            MsgBox("Error receiving information." & vbNewLine & vbNewLine & Nombre.Replace(vbNewLine, "") & " = " & Valor & vbNewLine & vbNewLine & "  Error: " & ex.Message, vbExclamation)
            Return 0
        End Try

    End Function

    ''' <summary>
    ''' Sends TramaIn and waits for a verified reply, returning the collected reply bytes.
    ''' RespuestaValorada is set to "Ok", "TimeOut" or "COM_Ocupado". With an empty TramaIn or
    ''' MAX_REINTENTOS below 1, no attempt is made, Nothing is returned and RespuestaValorada is
    ''' left as the caller passed it. Each attempt waits up to MAX_RETARDO_COMUNICACIONES ms.
    ''' </summary>
    Public Function EnviarTrama_EsperarRespuesta(TramaIn As Byte(),
                                                 ByRef RespuestaValorada As String,
                                                 Optional ByVal MAX_RETARDO_COMUNICACIONES As Integer = 2000,
                                                 Optional ByVal MAX_REINTENTOS As Integer = 2) As Byte()

        ' Counts expired waits across all attempts, not per attempt. Once it reaches
        ' MAX_REINTENTOS the method ends with "TimeOut".
        Dim iCountRetardoRespuesta As Integer = 0
        ' Any runtime error jumps to error_ejecucion. Error 5 resumes at the next statement, and
        ' any other error falls through to the time_out label.
        On Error GoTo error_ejecucion
        Dim iPosCabeceraTrama As Integer = 0

        ' Empties the shared receive buffer before sending, so that bytes from an earlier exchange
        ' are not read as part of this reply.
        mvarDatosRecibidosCOM = {}

        Dim TramaRespuesta As Byte() = Nothing

        Dim verificadoOK As Boolean = False

        If TramaIn.Length = 0 Then GoTo fin
        mvarProcesoConexionError = False
        For iReintentos = 1 To MAX_REINTENTOS
            '// ========= ENVIAR TRAMA
            Console.WriteLine("========>>>> Enviar trama, reintento " & iReintentos & " (" & Now.ToLongTimeString & ")")
            ' The retry label is shown only when more than one attempt is allowed.
            If MAX_REINTENTOS >= 2 Then
                lblIntento.Visible = True
                lblIntento.Text = "Retry: " & iReintentos & "/" & MAX_REINTENTOS
            End If
            ' Each attempt starts collecting its reply from nothing, so partial bytes from a
            ' timed-out attempt are discarded.
            TramaRespuesta = Nothing
            '//===== ENVIAR TRAMA POR EL CANAL
            If EnviarTramaPorCanal(TramaIn) Then
                '//========== Inicializar tiempo de espera de respuesta
                Dim CountTimeRetardoComunicaciones As DateTime = Now.AddMilliseconds(MAX_RETARDO_COMUNICACIONES)
                Do
                    ' Lets the form keep processing its messages during the busy wait, so the UI
                    ' stays responsive.
                    My.Application.DoEvents()
                    If Now > CountTimeRetardoComunicaciones Then
                        iCountRetardoRespuesta = iCountRetardoRespuesta + 1
                        CountTimeRetardoComunicaciones = Now.AddMilliseconds(MAX_RETARDO_COMUNICACIONES)
                        mvarProcesoConexionError = True
                        If iCountRetardoRespuesta >= MAX_REINTENTOS Then
                            GoTo time_out
                        Else
                            ' Leaving the Do loop moves on to the next For iteration, which sends
                            ' the frame again.
                            Exit Do
                        End If
                    End If
                    If mvarProcesoConexionError And iCountRetardoRespuesta >= MAX_REINTENTOS Then GoTo time_out
                    If Not IsNothing(mvarDatosRecibidosCOM) AndAlso mvarDatosRecibidosCOM.Length > 0 Then
                        ' The buffer is taken and replaced with an empty array, so each new chunk
                        ' is appended exactly once.
                        Dim aux As Byte() = mvarDatosRecibidosCOM
                        mvarDatosRecibidosCOM = {}
                        '//==== Esperar a recibir los datos en el buffer y componer una trama
                        TramaRespuesta = If(TramaRespuesta Is Nothing,
                                            aux, TramaRespuesta.Concat(aux).ToArray)
                        ' While the collected bytes contain no byte 35, they are dropped.
                        ' Otherwise the position of the first byte 35 is recorded as the frame
                        ' start.
                        If Not TramaRespuesta.Contains(35) Then         '// Si no se ha localizado el inicio de trama -- > salir del bucle
                            TramaRespuesta = Nothing
                        Else : iPosCabeceraTrama = Array.IndexOf(TramaRespuesta, CByte(35))
                        End If
                    End If
                    ' Waits until the frame is complete. The byte four places after the start
                    ' holds the frame length. For example, with the start at index 0 and a length
                    ' byte of 20, the buffer needs at least 20 bytes.
                    If Not IsNothing(TramaRespuesta) AndAlso
                        TramaRespuesta.Length > iPosCabeceraTrama + 5 AndAlso
                        TramaRespuesta.Length >= iPosCabeceraTrama + TramaRespuesta(iPosCabeceraTrama + 4) Then
                        ' The first pass cuts out the first frame. If that frame fails
                        ' verification, only the bytes after it remain, so the second pass tries
                        ' the next frame in the same buffer.
                        TramaRespuesta = FiltrarInicioTrama_VerificarTrama(TramaRespuesta, TramaIn, verificadoOK)
                        If Not verificadoOK Then
                            TramaRespuesta = FiltrarInicioTrama_VerificarTrama(TramaRespuesta, TramaIn, verificadoOK)
                        End If
                        ' Recomputes the start position within the trimmed buffer, so the
                        ' completeness check on the next loop pass measures the remaining frame.
                        iPosCabeceraTrama = Array.IndexOf(TramaRespuesta, CByte(35))
                        If verificadoOK Then
                            RespuestaValorada = "Ok"
                            Console.WriteLine("!!!!===== Verificación OK de trama ====!!!!")
                            GoTo fin
                        End If
                    End If
                Loop

            Else : GoTo com_ocupado
            End If
        Next
fin:
        Return TramaRespuesta
' Error 5 marks the connection as failed and continues. The loop then keeps counting timeouts
' until it reaches the limit.
error_ejecucion: Console.WriteLine("Error: " & Err.Number & " ==> " & Err.Description)
        If Err.Number = 5 Then
            mvarProcesoConexionError = True
            Resume Next
        End If
        '//Error Time Out - Texto devuelto a ser mostrado en la cabecera del diálogo)
time_out: RespuestaValorada = "TimeOut"
        Return TramaRespuesta

        '//Cancelación Stop de la comunicación (Cancel boton de envio)
stop_comunicacion: RespuestaValorada = "StopComunicacion"
        Return TramaRespuesta

' EnviarTramaPorCanal returned False, so no reply is awaited.
com_ocupado: RespuestaValorada = "COM_Ocupado"
        Return TramaRespuesta
    End Function

    ''' <summary>
    ''' Accepts a reply only when it has at least 10 bytes and starts with byte 35. Bytes 1 to 3
    ''' must equal characters 1 to 3 of mvarCabeceraTramaRespuesta. The length byte at index 4 must
    ''' be at least the reply length minus one, so a 20-byte reply needs a value of 19 or more.
    ''' Bytes 5 to 9 must echo those of the sent frame, and the CRC must pass. A sent frame shorter
    ''' than 10 bytes raises an exception, which is reported and gives False.
    ''' </summary>
    Private Function Verificar_Trama(trama As Byte(), respuesta As Byte()) As Boolean
        Try
            If respuesta.Length > 3 AndAlso (respuesta(0) = 35 And respuesta(1) = Asc(mvarCabeceraTramaRespuesta(1)) And respuesta(2) = Asc(mvarCabeceraTramaRespuesta(2)) And respuesta(3) = Asc(mvarCabeceraTramaRespuesta(3))) AndAlso respuesta.Length > 9 AndAlso
                    (respuesta(4) >= respuesta.Length - 1 And trama(5) = respuesta(5) And trama(6) = respuesta(6) And trama(7) = respuesta(7) And trama(8) = respuesta(8) And trama(9) = respuesta(9)) AndAlso
                    VerificarCRC16(respuesta) Then
                Return True
            End If
            Return False
        Catch ex As Exception
            MsgBox(Err.Description, MsgBoxStyle.Critical)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Cuts the first frame starting with mvarCabeceraTramaRespuesta out of tramaRespuesta. On
    ''' success it sets VerificacionOk and returns just that frame. If the frame fails verification,
    ''' it returns the bytes after it. If the frame is incomplete, it returns the buffer from the
    ''' header onward. With no header or on any exception, it returns the input unchanged.
    ''' </summary>
    Public Function FiltrarInicioTrama_VerificarTrama(tramaRespuesta As Byte(), TramaOriginal As Byte(), ByRef VerificacionOk As Boolean) As Byte()
        Dim next_CabeceraTrama As Integer
        Dim newtrama As Byte()
        Dim indexFinTrama As Integer
        Dim buf() As Byte
        Try
            VerificacionOk = False
            ' InStr returns a 1-based position, or 0 when the header is absent. ASCII decoding
            ' gives one character per byte, so position p is array index p-1. The length byte of
            ' the frame is then at index p+3.
            next_CabeceraTrama = InStr(System.Text.Encoding.ASCII.GetString(tramaRespuesta), mvarCabeceraTramaRespuesta)
            If next_CabeceraTrama <= 0 Then
                Return tramaRespuesta
            Else
                ' Checks that the buffer holds the whole frame, that is, the header index plus the
                ' length byte. For example, with p = 3 and a length of 12, at least 14 bytes are
                ' required.
                If next_CabeceraTrama >= 1 AndAlso tramaRespuesta.Length >= next_CabeceraTrama + tramaRespuesta(next_CabeceraTrama + 4 - 1) - 1 Then
                    '//===== Filtrar inicio de trama
                    indexFinTrama = next_CabeceraTrama + tramaRespuesta(next_CabeceraTrama + 4 - 1) - 2
                    If indexFinTrama <= tramaRespuesta.Length Then
                        ' ReDim takes an upper bound, so the new array holds exactly the number of
                        ' bytes given by the length byte.
                        ReDim newtrama(tramaRespuesta(next_CabeceraTrama + 4 - 1) - 1)
                        Array.Copy(tramaRespuesta, next_CabeceraTrama - 1, newtrama, 0, tramaRespuesta(next_CabeceraTrama + 4 - 1))
                        If Verificar_Trama(TramaOriginal, newtrama) Then
                            VerificacionOk = True
                            Return newtrama
                        Else
                            ' Keeps only the bytes after the rejected frame. With 20 bytes and the
                            ' frame ending at index 13, the 6 bytes from index 14 are kept. A
                            ' frame that ends the buffer leaves an empty array.
                            ReDim newtrama(tramaRespuesta.Length - indexFinTrama - 2)
                            Array.Copy(tramaRespuesta, indexFinTrama + 1, newtrama, 0, tramaRespuesta.Length - indexFinTrama - 1)
                            Return newtrama
                        End If
                    Else
                        Return tramaRespuesta
                    End If
                Else
                    ' The frame is incomplete, so bytes before the header are dropped and the rest
                    ' is kept for more data to arrive. With 8 bytes and p = 3, the 6 bytes from
                    ' index 2 are kept.
                    ReDim buf(tramaRespuesta.Length - next_CabeceraTrama)
                    Array.Copy(tramaRespuesta, next_CabeceraTrama - 1, buf, 0, tramaRespuesta.Length - next_CabeceraTrama + 1)
                    Return buf
                End If
            End If
        Catch ex As Exception
            Return tramaRespuesta
        End Try
    End Function

    ''' <summary>
    ''' Sends a frame over TCP when the port list shows "IP", and otherwise over the serial port
    ''' opened by ConectarCom. Returns True once the bytes are handed to the channel. A missing
    ''' connection or any exception shows a message and returns False, which the caller reports as
    ''' "COM_Ocupado".
    ''' </summary>
    Public Function EnviarTramaPorCanal(Trama As Byte()) As Boolean
        Try
            If cmbListaPuertos.Text = "IP" Then
                '//Enviar trama vía TCP
                If ClienteIP.EstoyConectado Then
                    '=== Debug console
                    Console.WriteLine("EnviarTramaPorCanal [" & Trama.Length & "] (" & Now.ToLongTimeString & "): " & String.Join(", ", Trama.Select(Function(b) b.ToString())) & vbNewLine)
                    ClienteIP.EnviarDatos(Trama)
                    Return True
                Else
                    MsgBox("There is no connection to the recipient.", MsgBoxStyle.Exclamation, "Without connection")
                    Return False
                End If
            ElseIf ConectarCom() Then
                If comActivo.IsOpen Then
                    ' An empty frame counts as sent on the serial path without touching the port.
                    If Trama.Length = 0 Then
                        Return True
                    End If

                    ' Both serial buffers are cleared before writing, so leftover bytes cannot mix
                    ' with the coming reply.
                    comActivo.DiscardInBuffer()
                    comActivo.DiscardOutBuffer()
                    comActivo.Write(Trama, 0, Trama.Length)
                    Return True
                Else
                    MsgBox("There is no connection to the recipient.", MsgBoxStyle.Exclamation, "Without connection")
                    Return False
                End If
            Else : Return False
            End If
        Catch ex As Exception
            MsgBox(Err.Description, MsgBoxStyle.Critical)
            Return False
        End Try
    End Function

    Private Sub BtnLeerDispositivo_Click(sender As Object, e As EventArgs) Handles btnLeerDispositivo.Click
        Lectura_Baliza(SUBCOMANDO_LECTURA.CONFIGURACION)
    End Sub

    ''' <summary>
    ''' The inner handler restores the cursor, re-enables the controls and closes the serial port
    ''' before rethrowing. The outer handler only shows the message. mvarBalizaLeida is set True
    ''' whether or not the exchange succeeded.
    ''' </summary>
    Private Sub Lectura_Baliza(SubcomandoIn As SUBCOMANDO_LECTURA)
        Try
            Try
                ' When the port text lacks "IP", it must contain "COM" and the port must open.
                ' Otherwise nothing is sent.
                If InStr(cmbListaPuertos.Text, "IP") = 0 Then
                    '// ===== Comprobar parámetros de acceso
                    If InStr(cmbListaPuertos.Text, "COM") = 0 Then
                        MsgBox("You must select a valid serial port", MsgBoxStyle.Exclamation)
                        Exit Sub
                    Else
                        '// ===== Comprobar conexión
                        ConectarCom()
                        If comActivo.IsOpen = False Then
                            MsgBox("No conecction", MsgBoxStyle.Exclamation)
                            Exit Sub
                        End If
                    End If
                Else
                    ' When the connect button still reads "OPEN", its handler is invoked to try to
                    ' connect before the connection check.
                    If Not ClienteIP.EstoyConectado And btnIPConectar.Text = "OPEN" Then
                        btnIPConectar_click(Nothing, Nothing)
                    End If
                    If Not ClienteIP.EstoyConectado Then
                        MsgBox("Open IP connection", MsgBoxStyle.Exclamation)
                        Exit Sub
                    End If
                End If

                Cursor = Cursors.WaitCursor
                HabilitarControles(False)

                ' Only a configuration read clears the form first, so that values not returned by
                ' the device stay blank.
                If SubcomandoIn = SUBCOMANDO_LECTURA.CONFIGURACION Then Inicializar_Controles(0)

                If Montar_y_EnviarTrama(0, SubcomandoIn) Then
                    Cursor = Cursors.WaitCursor
                    Me.Refresh()
                Else
                    MsgBox("Process finished with errors.", MsgBoxStyle.Information)
                End If
                mvarBalizaLeida = True

                Me.Cursor = Cursors.Default
                HabilitarControles(True)
                DesconectarCom()
            Catch ex As Exception
                Me.Cursor = Cursors.Default
                HabilitarControles(True)
                DesconectarCom()
                Throw
            End Try
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' DispIn 1, 2 or 3 clears only that group, plus txtName, and returns. A value of 0 clears
    ''' every group, along with the shared AIS, output, input and analog settings below.
    ''' </summary>
    Private Sub Inicializar_Controles(Optional DispIn As Integer = 0)
        Try
            txtName.Text = ""
            If DispIn = 1 Or DispIn = 0 Then
                cmbEB_TipoComm.SelectedIndex = -1
                cmbEB_Baudrate.SelectedIndex = -1
                cmbEB_ResetOutput.SelectedIndex = -1
                nudEB_KeepAlive.Value = 0
                If DispIn > 0 Then Exit Sub
            End If
            If DispIn = 2 Or DispIn = 0 Then
                cmbOC_TipoComm.SelectedIndex = -1
                cmbOC_Baudrate.SelectedIndex = -1
                cmbOC_ResetOutput.SelectedIndex = -1
                nudOC_KeepAlive.Value = 0
                If DispIn > 0 Then Exit Sub
            End If
            If DispIn = 3 Or DispIn = 0 Then
                cmbEMA_TipoComm.SelectedIndex = -1
                cmbEMA_Baudrate.SelectedIndex = -1
                cmbEMA_ResetOutput.SelectedIndex = -1
                nudEMA_RetardoIni.Value = 0
                cmbEMA_WinDir.SelectedIndex = -1
                nudEMA_TimeOut.Value = 10
                ' The maximum is raised to the timeout before the value is set, so the sample
                ' interval of 5 stays within its limit of 10.
                nudEMA_SampleInterval.Maximum = nudEMA_TimeOut.Value
                nudEMA_SampleInterval.Value = 5
                If DispIn > 0 Then Exit Sub
            End If
            ' Reached when DispIn is 0, or any value other than 1, 2 or 3.
            cmbCanal2.SelectedIndex = -1
            cmbCanal3.SelectedIndex = -1
            cmbAIS_TipoComm.SelectedIndex = -1
            cmbAIS_Baudrate.SelectedIndex = -1
            cmbAIS_ResetOutput.SelectedIndex = -1
            chkAIS_Msg21.Checked = False
            cmbAIS_Light.SelectedIndex = -1
            cmbAIS_ErrorLight.SelectedIndex = -1
            chkAIS_Msg12.Checked = True
            nudLatA_grados.Value = 0
            nudLonA_grados.Value = 0
            nudLatB_grados.Value = 0
            nudLonB_grados.Value = 0
            nudLatA_min.Value = 0
            nudLonA_min.Value = 0
            nudLatB_min.Value = 0
            nudLonB_min.Value = 0
            txtAIS_Mensaje.Text = ""

            ' These lists go back to their first entry rather than to no selection.
            cmbExtOut_State1.SelectedIndex = 0
            nudExtOut_Temp1.Value = 0
            cmbExtOut_State2.SelectedIndex = 0
            nudExtOut_Temp2.Value = 0
            cmbExtOut_State3.SelectedIndex = 0
            nudExtOut_Temp3.Value = 0
            cmbExtOut_State4.SelectedIndex = 0
            nudExtOut_Temp4.Value = 0

            cmbExt_Func1.SelectedIndex = 0
            cmbExt_State1.SelectedIndex = 0
            nudExt_Temp1.Value = 0
            cmbExt_Func2.SelectedIndex = 0
            cmbExt_State2.SelectedIndex = 0
            nudExt_Temp2.Value = 0
            cmbExt_Func3.SelectedIndex = 0
            cmbExt_State3.SelectedIndex = 0
            nudExt_Temp3.Value = 0
            cmbExt_Func4.SelectedIndex = 0
            cmbExt_State4.SelectedIndex = 0
            nudExt_Temp4.Value = 0

            nudAn1_vBatAl_ON.Value = 0
            nudAn1_vBatAl_OFF.Value = 0
            nudAn1_FactA.Value = 0
            cmbAn1_FactB_Signo.SelectedIndex = 0
            nudAn1_FactB.Value = 0
            nudAn2_vBatAl_ON.Value = 0
            nudAn2_vBatAl_OFF.Value = 0
            nudAn2_FactA.Value = 0
            cmbAn2_FactB_Signo.SelectedIndex = 0
            nudAn2_FactB.Value = 0
            nudPowerBatON.Value = 0
            nudPowerBatOFF.Value = 0

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Saves the chosen port in the settings. Choosing IP closes an open serial port and enables
    ''' the IP panel. Choosing anything else closes an open IP connection, which is detected by the
    ''' button reading "CLOSE", and disables the panel.
    ''' </summary>
    Private Sub CmbListaPuertos_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cmbListaPuertos.SelectedIndexChanged
        Try
            My.Settings.PuertoConexion = sender.text
            My.Settings.Save()

            If sender.text = "IP" Then
                If comActivo.IsOpen Then
                    Cursor = Cursors.Default
                    HabilitarControles(True)
                    DesconectarCom()
                End If

                pnlIP.Enabled = True
            Else
                If btnIPConectar.Text = "CLOSE" Then
                    btnIPConectar_click(Nothing, Nothing)
                End If

                pnlIP.Enabled = False
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Starts a process on the PDF under the HELP folder of the startup path. Any failure is shown
    ''' in a message box.
    ''' </summary>
    Private Sub BtnHelp_Click(ByVal sender As Object, ByVal e As EventArgs)
        Try
            Dim fileName As String
            fileName = System.Windows.Forms.Application.StartupPath & "\HELP\dAIS-MAN-ING.pdf"
            Dim proc As New Process
            proc.StartInfo.FileName = fileName
            proc.Start()
        Catch ex As Exception
            MsgBox("Error opening help file: " & ex.Message)
        End Try
    End Sub

    Private Sub LblVersion_Click(ByVal sender As Object, ByVal e As EventArgs) Handles lblVersion.Click
        frmInformacion.ShowDialog()
    End Sub

    ''' <summary>
    ''' The message 21 panel is editable only while its box is checked.
    ''' </summary>
    Private Sub ChkAIS_Msg21_CheckedChanged(sender As Object, e As EventArgs) Handles chkAIS_Msg21.CheckedChanged
        pnlMsg21.Enabled = chkAIS_Msg21.Checked
    End Sub

    Private Sub ChkAIS_Msg12_CheckedChanged(sender As Object, e As EventArgs) Handles chkAIS_Msg12.CheckedChanged
        pnlMsg12.Enabled = chkAIS_Msg12.Checked
    End Sub

    Private Sub CmbExt_Func1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbExt_Func1.SelectedIndexChanged
        ' Only function index 1 shows the minute field and its label. Any other choice hides them.
        Label85.Visible = (cmbExt_Func1.SelectedIndex = 1)
        nudExt_Min1.Visible = (cmbExt_Func1.SelectedIndex = 1)
    End Sub

    ''' <summary>
    ''' Same rule as the first external input: only function index 1 shows the minute field.
    ''' </summary>
    Private Sub CmbExt_Func2_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbExt_Func2.SelectedIndexChanged
        Label86.Visible = (cmbExt_Func2.SelectedIndex = 1)
        nudExt_Min2.Visible = (cmbExt_Func2.SelectedIndex = 1)
    End Sub

    Private Sub CmbExt_Func3_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbExt_Func3.SelectedIndexChanged
        Label87.Visible = (cmbExt_Func3.SelectedIndex = 1)
        nudExt_Min3.Visible = (cmbExt_Func3.SelectedIndex = 1)
    End Sub
    Private Sub CmbExt_Func4_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbExt_Func4.SelectedIndexChanged
        Label88.Visible = (cmbExt_Func4.SelectedIndex = 1)
        nudExt_Min4.Visible = (cmbExt_Func4.SelectedIndex = 1)
    End Sub

    ''' <summary>
    ''' Handles changes to both degrees and minutes. At 90 degrees the minutes are forced to 0, so
    ''' latitude cannot go past 90. A cleared field is set back to "0".
    ''' </summary>
    Private Sub NudLatA_min_TextChanged(sender As Object, e As EventArgs) Handles nudLatA_min.TextChanged, nudLatA_grados.TextChanged
        If nudLatA_grados.Value = 90 Then
            nudLatA_min.Value = 0
        End If

        If nudLatA_min.Text = "" Then
            nudLatA_min.Text = "0"
        End If
        If nudLatA_grados.Text = "" Then
            nudLatA_grados.Text = "0"
        End If
    End Sub

    ''' <summary>
    ''' At 180 degrees the minutes are forced to 0, so longitude cannot go past 180. Empty fields
    ''' become "0".
    ''' </summary>
    Private Sub NudLonA_min_TextChanged(sender As Object, e As EventArgs) Handles nudLonA_min.TextChanged, nudLonA_grados.TextChanged
        If nudLonA_grados.Value = 180 Then
            nudLonA_min.Value = 0
        End If

        If nudLonA_min.Text = "" Then
            nudLonA_min.Text = "0"
        End If
        If nudLonA_grados.Text = "" Then
            nudLonA_grados.Text = "0"
        End If
    End Sub

    ''' <summary>
    ''' The same latitude rule for point B.
    ''' </summary>
    Private Sub NudLatB_min_TextChanged(sender As Object, e As EventArgs) Handles nudLatB_min.TextChanged, nudLatB_grados.TextChanged
        If nudLatB_grados.Value = 90 Then
            nudLatB_min.Value = 0
        End If

        If nudLatB_min.Text = "" Then
            nudLatB_min.Text = "0"
        End If
        If nudLatB_grados.Text = "" Then
            nudLatB_grados.Text = "0"
        End If
    End Sub

    ''' <summary>
    ''' The same longitude rule for point B.
    ''' </summary>
    Private Sub NudLonB_min_TextChanged(sender As Object, e As EventArgs) Handles nudLonB_min.TextChanged, nudLonB_grados.TextChanged
        If nudLonB_grados.Value = 180 Then
            nudLonB_min.Value = 0
        End If

        If nudLonB_min.Text = "" Then
            nudLonB_min.Text = "0"
        End If
        If nudLonB_grados.Text = "" Then
            nudLonB_grados.Text = "0"
        End If
    End Sub

    ''' <summary>
    ''' A cleared field is refilled with "0", so it is never left blank. The same pattern repeats
    ''' for each temporary output and input field below.
    ''' </summary>
    Private Sub NudExtOut_Temp1_TextChanged(sender As Object, e As EventArgs) Handles nudExtOut_Temp1.TextChanged
        If nudExtOut_Temp1.Text = "" Then
            nudExtOut_Temp1.Text = "0"
        End If
    End Sub

    Private Sub NudExtOut_Temp2_TextChanged(sender As Object, e As EventArgs) Handles nudExtOut_Temp2.TextChanged
        If nudExtOut_Temp2.Text = "" Then
            nudExtOut_Temp2.Text = "0"
        End If
    End Sub

    Private Sub NudExtOut_Temp3_TextChanged(sender As Object, e As EventArgs) Handles nudExtOut_Temp3.TextChanged
        If nudExtOut_Temp3.Text = "" Then
            nudExtOut_Temp3.Text = "0"
        End If
    End Sub

    Private Sub NudExtOut_Temp4_TextChanged(sender As Object, e As EventArgs) Handles nudExtOut_Temp4.TextChanged
        If nudExtOut_Temp4.Text = "" Then
            nudExtOut_Temp4.Text = "0"
        End If
    End Sub

    Private Sub NudExt_Temp1_TextChanged(sender As Object, e As EventArgs) Handles nudExt_Temp1.TextChanged
        If nudExt_Temp1.Text = "" Then
            nudExt_Temp1.Text = "0"
        End If
    End Sub

    ''' <summary>
    ''' The minute field of input 1, shown only for function index 1, also never stays empty.
    ''' </summary>
    Private Sub NudExt_Min1_TextChanged(sender As Object, e As EventArgs) Handles nudExt_Min1.TextChanged
        If nudExt_Min1.Text = "" Then
            nudExt_Min1.Text = "0"
        End If
    End Sub

    Private Sub NudExt_Temp2_TextChanged(sender As Object, e As EventArgs) Handles nudExt_Temp2.TextChanged
        If nudExt_Temp2.Text = "" Then
            nudExt_Temp2.Text = "0"
        End If
    End Sub

    Private Sub NudExt_Min2_TextChanged(sender As Object, e As EventArgs) Handles nudExt_Min2.TextChanged
        If nudExt_Min2.Text = "" Then
            nudExt_Min2.Text = "0"
        End If
    End Sub

    Private Sub NudExt_Temp3_TextChanged(sender As Object, e As EventArgs) Handles nudExt_Temp3.TextChanged
        If nudExt_Temp3.Text = "" Then
            nudExt_Temp3.Text = "0"
        End If
    End Sub

End Class
