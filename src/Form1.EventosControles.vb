' Handles the configuration form's control events: it keeps numeric boxes from being left empty,
' limits what can be typed into combos and numeric fields, and warns when reset outputs overlap.
' It also erases device memory by sending frames filled with 0xFF and manages the TCP client link.
' Bytes arriving over TCP are appended to mvarDatosRecibidosCOM, the buffer the send-and-wait
' routines read. The text of btnIPConectar ("OPEN" or "CLOSE") serves as the connection state: the
' click handler and the server-disconnect path both branch on it. Mi_Sleep pauses between frames
' while still pumping window messages, so TCP data keeps arriving during the erase sequence.
Imports System
Imports System.Net
Imports System.Net.Sockets


Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region "Eventos_Controles"

    ''' <summary>
    ''' Each of these TextChanged handlers puts "0" back when the box is cleared, so later reads of
    ''' Text never see an empty string. Writing "0" raises TextChanged again, but the text is no
    ''' longer empty, so the handler stops there.
    ''' </summary>
    Private Sub NudExt_Min3_TextChanged(sender As Object, e As EventArgs) Handles nudExt_Min3.TextChanged
        If nudExt_Min3.Text = "" Then nudExt_Min3.Text = "0"
    End Sub
    Private Sub NudExt_Temp4_TextChanged(sender As Object, e As EventArgs) Handles nudExt_Temp4.TextChanged
        If nudExt_Temp4.Text = "" Then nudExt_Temp4.Text = "0"
    End Sub
    Private Sub NudExt_Min4_TextChanged(sender As Object, e As EventArgs) Handles nudExt_Min4.TextChanged
        If nudExt_Min4.Text = "" Then nudExt_Min4.Text = "0"
    End Sub
    Private Sub NudAn1_vBatAl_ON_TextChanged(sender As Object, e As EventArgs) Handles nudAn1_vBatAl_ON.TextChanged
        If nudAn1_vBatAl_ON.Text = "" Then nudAn1_vBatAl_ON.Text = "0"
    End Sub
    Private Sub NudAn1_vBatAl_OFF_TextChanged(sender As Object, e As EventArgs) Handles nudAn1_vBatAl_OFF.TextChanged
        If nudAn1_vBatAl_OFF.Text = "" Then nudAn1_vBatAl_OFF.Text = "0"
    End Sub
    Private Sub NudAn1_FactA_TextChanged(sender As Object, e As EventArgs) Handles nudAn1_FactA.TextChanged
        If nudAn1_FactA.Text = "" Then nudAn1_FactA.Text = "0"
    End Sub
    Private Sub NudAn1_FactB_TextChanged(sender As Object, e As EventArgs) Handles nudAn1_FactB.TextChanged
        If nudAn1_FactB.Text = "" Then nudAn1_FactB.Text = "0"
    End Sub
    Private Sub NudAn2_vBatAl_ON_TextChanged(sender As Object, e As EventArgs) Handles nudAn2_vBatAl_ON.TextChanged
        If nudAn2_vBatAl_ON.Text = "" Then nudAn2_vBatAl_ON.Text = "0"
    End Sub
    Private Sub NudAn2_vBatAl_OFF_TextChanged(sender As Object, e As EventArgs) Handles nudAn2_vBatAl_OFF.TextChanged
        If nudAn2_vBatAl_OFF.Text = "" Then nudAn2_vBatAl_OFF.Text = "0"
    End Sub
    Private Sub NudAn2_FactA_TextChanged(sender As Object, e As EventArgs) Handles nudAn2_FactA.TextChanged
        If nudAn2_FactA.Text = "" Then nudAn2_FactA.Text = "0"
    End Sub
    Private Sub NudAn2_FactB_TextChanged(sender As Object, e As EventArgs) Handles nudAn2_FactB.TextChanged
        If nudAn2_FactB.Text = "" Then nudAn2_FactB.Text = "0"
    End Sub
    Private Sub NudPowerBatON_TextChanged(sender As Object, e As EventArgs) Handles nudPowerBatON.TextChanged
        If nudPowerBatON.Text = "" Then nudPowerBatON.Text = "0"
    End Sub
    Private Sub NudPowerBatOFF_TextChanged(sender As Object, e As EventArgs) Handles nudPowerBatOFF.TextChanged
        If nudPowerBatOFF.Text = "" Then nudPowerBatOFF.Text = "0"
    End Sub
    Private Sub NudEMA_RetardoIni_TextChanged(sender As Object, e As EventArgs) Handles nudEMA_RetardoIni.TextChanged
        If nudEMA_RetardoIni.Text = "" Then nudEMA_RetardoIni.Text = "0"
    End Sub
    Private Sub NudEMA_SampleInterval_TextChanged(sender As Object, e As EventArgs) Handles nudEMA_SampleInterval.TextChanged
        If nudEMA_SampleInterval.Text = "" Then nudEMA_SampleInterval.Text = "0"
    End Sub
    Private Sub NudEMA_TimeOut_TextChanged(sender As Object, e As EventArgs) Handles nudEMA_TimeOut.TextChanged
        If nudEMA_TimeOut.Text = "" Then nudEMA_TimeOut.Text = "0"
    End Sub
    Private Sub Combos_KeyPress(sender As Object, e As KeyPressEventArgs) Handles cmbCanal2.KeyPress, cmbExt_Func1.KeyPress, cmbExt_State1.KeyPress, cmbExt_Func2.KeyPress, cmbExt_State2.KeyPress, cmbExt_Func3.KeyPress, cmbExt_State3.KeyPress,
        cmbExtOut_State4.KeyPress, cmbExtOut_State1.KeyPress, cmbExtOut_State2.KeyPress, cmbExtOut_State3.KeyPress, cmbExt_Func4.KeyPress, cmbExt_State4.KeyPress, cmbAn1_FactB_Signo.KeyPress, cmbAn2_FactB_Signo.KeyPress, cmbCanal3.KeyPress,
        cmbAIS_ErrorLight.KeyPress, cmbAIS_Light.KeyPress, cmbAIS_ResetOutput.KeyPress, cmbEB_ResetOutput.KeyPress, cmbEB_Baudrate.KeyPress, cmbEB_TipoComm.KeyPress, cmbOC_ResetOutput.KeyPress, cmbOC_Baudrate.KeyPress, cmbOC_TipoComm.KeyPress,
        cmbEMA_WinDir.KeyPress, cmbEMA_ResetOutput.KeyPress, cmbEMA_Baudrate.KeyPress, cmbEMA_TipoComm.KeyPress, cmbAIS_Baudrate.KeyPress, cmbAIS_TipoComm.KeyPress
        ' Marking every key as handled blocks typing in these combos, so a value can only come
        ' from picking a list entry.
        e.Handled = True
    End Sub
    Private Sub CmbAIS_Light_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbAIS_ErrorLight.SelectedIndexChanged, cmbAIS_Light.SelectedIndexChanged
        ' Index 0 never counts as a clash. The warning appears only when both light combos share
        ' the same positive index, for example 3 and 3. Either combo changing triggers the check.
        If cmbAIS_Light.SelectedIndex > 0 And cmbAIS_Light.SelectedIndex = cmbAIS_ErrorLight.SelectedIndex Then MsgBox("'Light' and 'Light error' have the same selection. (AIS: Msg 21)")
    End Sub


    Private Sub CmbAIS_ResetOutput_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbAIS_ResetOutput.SelectedIndexChanged, cmbEB_ResetOutput.SelectedIndexChanged, cmbOC_ResetOutput.SelectedIndexChanged, cmbEMA_ResetOutput.SelectedIndexChanged
        ' The sender's name picks the label used in the warning. The check only shows a message:
        ' the selection itself is left as chosen.
        If sender.selectedindex > 0 Then
            Dim s As String = ""
            Select Case sender.name
                Case cmbAIS_ResetOutput.Name : s = "AIS"
                Case cmbEB_ResetOutput.Name : s = "Base Station"
                Case cmbOC_ResetOutput.Name : s = "Oceancom"
                Case cmbEMA_ResetOutput.Name : s = "EMA"
            End Select
            Verificar_Salidas_Validas(sender, s)
        End If
    End Sub

    ''' <summary>
    ''' Compares the given reset combo with each of the other reset combos and stops at the first
    ''' match, so at most one message appears. A combo is never compared with itself, and index 0
    ''' never matches. The AIS combo is always compared. The Base Station, second-channel and EMA
    ''' combos are compared only when their panel's Tag is above zero. Example: if cmbEB is set to
    ''' index 2 and cmbAIS_ResetOutput is also at 2, the AIS message is shown and the function
    ''' returns False. Any exception is shown and also gives False.
    ''' </summary>
    Private Function Verificar_Salidas_Validas(cmbIn As System.Windows.Forms.ComboBox, strName As String) As Boolean
        Try
            If cmbIn.Name <> cmbAIS_ResetOutput.Name And cmbIn.SelectedIndex = cmbAIS_ResetOutput.SelectedIndex And cmbIn.SelectedIndex > 0 Then
                MsgBox(strName & " and AIS: Reset output have the same selection.")
                Return False
            End If


            If cmbIn.Name <> cmbEB_ResetOutput.Name And pnlEB.Tag > 0 And cmbIn.SelectedIndex = cmbEB_ResetOutput.SelectedIndex And cmbIn.SelectedIndex > 0 Then
                MsgBox(strName & " and Base Station: Reset output have the same selection.")
                Return False
            End If

            If cmbIn.Name <> cmbOC_ResetOutput.Name And pnlOC.Tag > 0 And cmbIn.SelectedIndex = cmbOC_ResetOutput.SelectedIndex And cmbIn.SelectedIndex > 0 Then
                MsgBox(strName & " and Ocenacom: Reset output have the same selection.")
                Return False
            End If
            If cmbIn.Name <> cmbEMA_ResetOutput.Name And pnlEMA.Tag > 0 And cmbIn.SelectedIndex = cmbEMA_ResetOutput.SelectedIndex And cmbIn.SelectedIndex > 0 Then
                MsgBox(strName & " and EMA: Reset output have the same selection.")
                Return False
            End If

            Return True
        Catch ex As Exception
            MsgBox(ex.Message)
            Return False
        End Try

    End Function

    Private Sub BtnBorrarMemo_Click(sender As Object, e As EventArgs) Handles btnBorrarMemo.Click
        Try
            If MsgBox("All the configuration will be remove!! Are you sure??", MsgBoxStyle.YesNo Or MsgBoxStyle.Critical) = MsgBoxResult.No Then
                ' Answering No undoes nothing that was set, because controls are disabled and the
                ' wait cursor is shown only after confirmation.
                HabilitarControles(True) : Me.Cursor = Cursors.Default : Exit Sub
            End If

            Me.Cursor = Cursors.WaitCursor
            ' Controls stay disabled while frames are sent, because Mi_Sleep pumps messages and
            ' the user could otherwise click again mid-sequence.
            HabilitarControles(False)


            If Montar_y_EnviarTrama_BorradoMemoria(1) Then
                MsgBox("Memory cleared successfully.", MsgBoxStyle.Information)
            End If

            ' Controls are re-enabled and the link closed whether or not the erase succeeded. The
            ' success message appears only when every frame was acknowledged.
            HabilitarControles(True) : DesconectarCom() : Me.Cursor = Cursors.Default

        Catch ex As Exception
            Me.Cursor = Cursors.Default : HabilitarControles(True)
            MsgBox("Initialize memo error: " & ex.Message, MsgBoxStyle.Exclamation)
            DesconectarCom()
        End Try
    End Sub

    ''' <summary>
    ''' Sends the erase frames in order and returns True only when every frame passed both checks.
    ''' The first failure closes the connection and returns False, and the remaining frames are not
    ''' sent. Comando is not read. Exceptions also close the link and return False.
    ''' </summary>
    Public Function Montar_y_EnviarTrama_BorradoMemoria(ByVal Comando As Integer) As Boolean
        Try
            Dim t As List(Of Byte()) = MontarTrama_BorradoMemoria()
            If IsNothing(t) OrElse t.Count = 0 Then MsgBox("An error has occurred during the phase prior to requesting information.", MsgBoxStyle.Exclamation) : Return False
            Dim iRespuestaCorrecta As Integer = 0
            For i As Integer = 0 To t.Count - 1
                ' Waits 50 ms before each frame while the UI stays responsive.
                Mi_Sleep(50)
                Dim trama As Byte() = Nothing
                Dim strResp As String = ""
                ' Passes 1500 and 3 to EnviarTrama_EsperarRespuesta. The status text comes back
                ' through strResp and is checked first; the returned frame is then parsed only if
                ' that text is accepted.
                trama = EnviarTrama_EsperarRespuesta(t.Item(i), strResp, 1500, 3)
                If ProcesadoComun_RespuestaValorada(strResp) Then
                    If Procesar_Trama_Respuesta(trama) = True Then
                        iRespuestaCorrecta += 1
                    Else
                        DesconectarCom() : Return False
                    End If
                Else
                    DesconectarCom() : Return False
                End If
            Next

            DesconectarCom()
            ' When the counts differ the function falls through to False. Given the early returns,
            ' reaching this line means every frame succeeded.
            If iRespuestaCorrecta = t.Count Then Return True
        Catch ex As Exception
            DesconectarCom()
        End Try
        Return False
    End Function

    ''' <summary>
    ''' Builds two write frames whose data bytes are all 0xFF. The first covers the span from
    ''' CTE_POSINI_TRAMA_1 up to CTE_POSINI_TRAMA_4, and its length is the difference between the
    ''' two. The second covers 58 bytes starting at CTE_POSINI_TRAMA_4. On an exception it shows a
    ''' message and returns Nothing, which the caller treats as a failure.
    ''' </summary>
    Public Function MontarTrama_BorradoMemoria() As List(Of Byte())
        Try
            Dim lstTramas As New List(Of Byte())
            Dim vLenData As Integer

            vLenData = CTE_POSINI_TRAMA_4 - CTE_POSINI_TRAMA_1
            Dim TramaBorrado As Byte()
            ' ReDim with upper bound vLenData - 1 gives exactly vLenData elements, indexed 0
            ' through vLenData - 1.
            ReDim TramaBorrado(vLenData - 1)
            For i As Integer = 0 To vLenData - 1
                TramaBorrado(i) = &HFF
            Next
            TramaBorrado = MontarTrama_EscrituraGeneral(1, 0, TramaBorrado, CTE_POSINI_TRAMA_1)
            lstTramas.Add(ArrayCopy(TramaBorrado))

            vLenData = 58
            ' ReDim allocates a fresh array, so this second frame does not reuse the storage of
            ' the one already added to the list.
            ReDim TramaBorrado(vLenData - 1)
            For i As Integer = 0 To vLenData - 1
                TramaBorrado(i) = &HFF
            Next
            TramaBorrado = MontarTrama_EscrituraGeneral(1, 0, TramaBorrado, CTE_POSINI_TRAMA_4)
            lstTramas.Add(ArrayCopy(TramaBorrado))

            Return lstTramas
        Catch ex As Exception
            MsgBox("Error collecting configuration data.", MsgBoxStyle.Critical)
        End Try
        Return Nothing
    End Function

    Private Sub NudEMA_TimeOut_ValueChanged(sender As Object, e As EventArgs) Handles nudEMA_TimeOut.ValueChanged
        ' NumericUpDown clamps Value to a lowered Maximum. For example, with a timeout of 30 and a
        ' sample interval of 45, the interval becomes 30.
        nudEMA_SampleInterval.Maximum = nudEMA_TimeOut.Value
    End Sub

    Private Sub TxtName_TextChanged(sender As Object, e As EventArgs) Handles txtName.TextChanged
        ImpedirCaracteresRaros(txtName)
    End Sub

    Private Sub Controles_SinDecimales_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles nudEMA_RetardoIni.KeyPress, nudEMA_SampleInterval.KeyPress, nudEMA_TimeOut.KeyPress,
        nudLatA_grados.KeyPress, nudLatB_grados.KeyPress, nudLonB_grados.KeyPress, nudLonA_grados.KeyPress, nudExt_Min4.KeyPress, nudExt_Min3.KeyPress
        Try
            ' Rejects both decimal symbols, which keeps these fields whole numbers only.
            If CStr(e.KeyChar) = mvarSimboloDecimalMalo Or CStr(e.KeyChar) = mvarSimboloDecimalBueno Then e.Handled = True
        Catch ex As Exception
        End Try
    End Sub

    Private Sub Controles_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles nudExt_Temp1.KeyPress, nudExt_Temp2.KeyPress, nudExt_Temp3.KeyPress, nudPowerBatOFF.KeyPress, nudPowerBatON.KeyPress,
        nudExtOut_Temp4.KeyPress, nudExtOut_Temp1.KeyPress, nudExtOut_Temp2.KeyPress, nudExtOut_Temp3.KeyPress, nudExt_Temp4.KeyPress, nudAn1_FactB.KeyPress, nudAn1_vBatAl_OFF.KeyPress, nudAn1_vBatAl_ON.KeyPress, nudAn1_FactA.KeyPress,
        nudAn2_FactB.KeyPress, nudAn2_vBatAl_OFF.KeyPress, nudAn2_vBatAl_ON.KeyPress, nudAn2_FactA.KeyPress, nudLonA_min.KeyPress, nudLatA_min.KeyPress, nudLatB_min.KeyPress, nudLonB_min.KeyPress
        Try
            ' Converts mvarSimboloDecimalMalo into mvarSimboloDecimalBueno, so the user can type
            ' either separator and the control receives the one it accepts.
            If CStr(e.KeyChar) = mvarSimboloDecimalMalo Then e.KeyChar = mvarSimboloDecimalBueno
        Catch ex As Exception
        End Try
    End Sub

    Public Function ValidaIP(ByRef direccionIP As String) As String
        Try
            Dim address As New Net.IPAddress(New Byte() {0, 0, 0, 0})
            System.Net.IPAddress.TryParse(direccionIP.Replace(" ", ""), address)
            If address.ToString = "0.0.0.0" Then Return CStr(False)
            Return CStr(True)
        Catch ex As Exception
            Return CStr(False)
        End Try
    End Function

    Private Sub btnIPConectar_click(sender As Object, e As EventArgs) Handles btnIPConectar.Click
        Try
            Dim strIP As String = txtIP.Text
            strIP = strIP.Replace(" ", "")
            If CBool(ValidaIP(strIP)) = True Then lblWarning.Text = "" Else lblWarning.Text = "Wrong IP address." : Exit Sub
            ' An open serial port is closed first, so the serial and TCP links are not used
            ' together.
            If comActivo.IsOpen Then Me.Cursor = Cursors.Default : HabilitarControles(True) : DesconectarCom()
            lblWarning.Text = ""
            ' Emptying the shared receive buffer keeps bytes from a previous session out of the
            ' next response.
            ReDim mvarDatosRecibidosCOM(-1)
            If btnIPConectar.Text = "OPEN" Then
                ' Only a successful connect saves host:port to the settings and switches the
                ' button to "CLOSE". A failed connect leaves the button on "OPEN" and shows the
                ' error text.
                ClienteIP.IPDelHost = strIP
                ClienteIP.PuertoDelHost = nudPuertoClienteIP.Value
                ClienteIP.TimeoutComunicaciones = 20000
                Dim errores As String = ""
                If ClienteIP.Conectar(errores) = True Then

                    My.Settings.CadenaConexionTCP = strIP & ":" & nudPuertoClienteIP.Value
                    My.Settings.Save()

                    btnIPConectar.Text = "CLOSE"
                    btnIPConectar.BackColor = COLOR_TELSAREX_NARANJA
                    btnIPConectar.FlatAppearance.BorderSize = 0
                Else
                    lblWarning.Text = "Warning: " & errores

                End If
            Else
                ' Any button text other than "OPEN" takes the disconnect path, and the button is
                ' reset even if the client was already disconnected.
                If ClienteIP.EstoyConectado Then ReDim mvarDatosRecibidosCOM(-1) : ClienteIP.Desconectar()
                btnIPConectar.Text = "OPEN"
                btnIPConectar.BackColor = COLOR_AZUL_TELSAREX_CLARO
                btnIPConectar.FlatAppearance.BorderSize = 1
            End If

        Catch ex As Exception
            lblWarning.Text = "Warning TCP connection: " & ex.Message
        End Try
    End Sub

    Private Sub ClienteIP_DatosRecibidos(datos() As Byte) Handles ClienteIP.DatosRecibidos
        Try
            If mvarDatosRecibidosCOM Is Nothing Then ReDim mvarDatosRecibidosCOM(-1)
            ' Each event appends its chunk to the end of the buffer by building a new array, so
            ' bytes stay in arrival order across chunks.
            mvarDatosRecibidosCOM = Linq.Enumerable.Concat(mvarDatosRecibidosCOM, datos).ToArray

        Catch ex As Exception

        End Try
    End Sub

    Private Sub ClienteIP_ConexionTerminada() Handles ClienteIP.ConexionTerminada
        ' The event can come from a thread other than the UI thread. BeginInvoke moves the work to
        ' the UI thread without blocking the thread that raised the event.
        If Me.InvokeRequired Then
            Dim rt As New Delegate_PermitirHabilitarConexion(AddressOf Permitir_HabilitarConexion)
            Me.BeginInvoke(rt)
        Else
            Permitir_HabilitarConexion()
        End If
    End Sub

    Private Sub Permitir_HabilitarConexion()
        Try

            ' Calling the click handler with Nothing arguments reuses its disconnect branch. The
            ' warning is set afterwards because the click handler clears lblWarning.
            If btnIPConectar.Text = "CLOSE" Then
                btnIPConectar_click(Nothing, Nothing)
                lblWarning.Text = "Warning: Connection terminated by the server."
                Me.Refresh()
            End If

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Waits by looping and pumping window messages instead of blocking the thread, so events and
    ''' TCP data are handled during the pause. Handlers can run again inside the wait. A zero or
    ''' negative duration returns at once.
    ''' </summary>
    Public Sub Mi_Sleep(ByVal MiliSegundosIn As Integer)
        Try
            Dim fin As Date = Now.AddMilliseconds(MiliSegundosIn)
            While Now < fin
                Try
                    Application.DoEvents()
                Catch ex As Exception

                End Try
            End While
        Catch ex As Exception

        End Try
    End Sub

    Private Sub lblWarning_TextChanged(sender As Object, e As EventArgs) Handles lblWarning.TextChanged
        Try
            ' The warning panel is shown exactly when the label has text. Both refresh calls
            ' repaint right away, even while a Mi_Sleep loop is running.
            If lblWarning.Text = "" Then pnlWarning.Visible = False Else pnlWarning.Visible = True
            pnlWarning.Refresh()
            Me.Refresh()
        Catch ex As Exception

        End Try
    End Sub

    Private Sub pnlWarning_Click(sender As Object, e As EventArgs) Handles pnlWarning.Click
        ' Clicking only hides the panel; the label keeps its text.
        pnlWarning.Visible = False
    End Sub
#End Region

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' Releases the designer's component container only during an explicit dispose. The
            ' Finally block makes sure the base form is disposed even if that fails.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
