' Loads the form's settings from a text file and drives the serial or IP link used to write the
' configuration to the device. The loader reads lines of the form "controlName@#@value" and
' assigns each value to the matching control's Text, SelectedIndex, Checked or Value.
' RellenarComboComs fills the port list, ConectarCom opens comActivo with fixed settings and
' DesconectarCom closes it. BtnEscribirDispositivo_Click chains them: pick serial or IP from the
' port list text, connect, check read state and data, ask for confirmation, then disable the
' controls through HabilitarControles, send, re-enable and disconnect.
Partial Public Class Form1
    Inherits Form

#Region "ficheros"
    ''' <summary>
    ''' Controls are set in the order their lines appear in the file. String values go into
    ''' SelectedIndex, Checked and Value through Visual Basic implicit conversion. A value that does
    ''' not convert or is out of range throws and ends the whole load in the Catch below, and lines
    ''' already applied stay applied.
    ''' </summary>
    Private Sub btnLeerFichero_Click(sender As Object, e As EventArgs) Handles btnLeerFichero.Click

        Try
            Dim strDatos As String = ""
            Dim arrDatos() As String = {}
            Dim arrElemento() As String = {}
            ' strValor keeps its last value across the loop and decides the final success message,
            ' so it must stay declared outside the loop.
            Dim strValor As String = ""

            Dim op As New OpenFileDialog
            op.Filter = "Conf file (*.stc)|*.stc|All files (*.*)|*.*"
            op.RestoreDirectory = True
            If op.ShowDialog() = DialogResult.OK Then
                ' The whole file is read into memory and closed before any parsing, so no control
                ' changes if the read itself fails.
                Dim objReader As New System.IO.StreamReader(op.FileName)
                strDatos = objReader.ReadToEnd()
                objReader.Close()

                ' Lines are split on CR LF. A file with LF-only endings arrives as one long line
                ' whose split on "@#@" gives more than two parts, so nothing from it is applied.
                arrDatos = Split(strDatos, vbNewLine)

                ' This is the last index, not a count. A trailing newline leaves a final empty
                ' element, which splits into one part and is skipped.
                Dim intTotalLineas As Integer = arrDatos.Count - 1
                For intLinea As Integer = 0 To intTotalLineas
                    ' Example: "txtName@#@ABC" gives {"txtName", "ABC"} and is applied. A value
                    ' that itself contains "@#@" gives three parts, so that line is ignored.
                    arrElemento = Split(arrDatos(intLinea), "@#@")
                    If arrElemento.Length = 2 Then
                        strValor = arrElemento(1)
                        ' Keys are compared with each control's Name property, so file keys are
                        ' the designer names. Renaming a control stops older files from loading
                        ' that field, and unknown keys fall through without any message.
                        Select Case arrElemento(0)
                            Case txtName.Name
                                txtName.Text = strValor
                            Case cmbCanal2.Name
                                ' "2" converts to index 2. A non-numeric string or an index past
                                ' the item count throws and aborts the load.
                                cmbCanal2.SelectedIndex = strValor
                            Case cmbCanal3.Name
                                cmbCanal3.SelectedIndex = strValor
                            Case cmbAIS_TipoComm.Name
                                cmbAIS_TipoComm.SelectedIndex = strValor
                            Case cmbAIS_Baudrate.Name
                                cmbAIS_Baudrate.SelectedIndex = strValor
                            Case cmbAIS_ResetOutput.Name
                                cmbAIS_ResetOutput.SelectedIndex = strValor
                            Case chkAIS_Msg21.Name
                                ' "True" and "False" strings convert to the Boolean Checked value.
                                ' Other text throws.
                                chkAIS_Msg21.Checked = strValor
                            Case cmbAIS_Light.Name
                                cmbAIS_Light.SelectedIndex = strValor
                            Case cmbAIS_ErrorLight.Name
                                cmbAIS_ErrorLight.SelectedIndex = strValor
                            Case chkAIS_Msg12.Name
                                chkAIS_Msg12.Checked = strValor
                            Case nudLatA_grados.Name
                                ' NumericUpDown.Value throws ArgumentOutOfRangeException when the
                                ' converted number lies outside the control's Minimum..Maximum.
                                nudLatA_grados.Value = strValor
                            Case nudLonA_grados.Name
                                nudLonA_grados.Value = strValor
                            Case nudLatA_min.Name
                                nudLatA_min.Value = strValor
                            Case nudLonA_min.Name
                                nudLonA_min.Value = strValor
                            Case nudLatB_grados.Name
                                nudLatB_grados.Value = strValor
                            Case nudLonB_grados.Name
                                nudLonB_grados.Value = strValor
                            Case nudLatB_min.Name
                                nudLatB_min.Value = strValor
                            Case nudLonB_min.Name
                                nudLonB_min.Value = strValor
                            Case cmbLatA.Name
                                cmbLatA.SelectedIndex = strValor
                            Case cmbLonA.Name
                                cmbLonA.SelectedIndex = strValor
                            Case cmbLatB.Name
                                cmbLatB.SelectedIndex = strValor
                            Case cmbLonB.Name
                                cmbLonB.SelectedIndex = strValor
                            Case txtAIS_Mensaje.Name
                                txtAIS_Mensaje.Text = strValor
                            Case cmbOC_TipoComm.Name
                                cmbOC_TipoComm.SelectedIndex = strValor
                            Case cmbOC_Baudrate.Name
                                cmbOC_Baudrate.SelectedIndex = strValor
                            Case cmbOC_ResetOutput.Name
                                cmbOC_ResetOutput.SelectedIndex = strValor
                            Case nudOC_KeepAlive.Name
                                nudOC_KeepAlive.Value = strValor
                            Case cmbEB_TipoComm.Name
                                cmbEB_TipoComm.SelectedIndex = strValor
                            Case cmbEB_Baudrate.Name
                                cmbEB_Baudrate.SelectedIndex = strValor
                            Case cmbEB_ResetOutput.Name
                                cmbEB_ResetOutput.SelectedIndex = strValor
                            Case nudEB_KeepAlive.Name
                                nudEB_KeepAlive.Value = strValor
                            Case cmbEMA_TipoComm.Name
                                cmbEMA_TipoComm.SelectedIndex = strValor
                            Case cmbEMA_Baudrate.Name
                                cmbEMA_Baudrate.SelectedIndex = strValor
                            Case cmbEMA_ResetOutput.Name
                                cmbEMA_ResetOutput.SelectedIndex = strValor
                            Case nudEMA_RetardoIni.Name
                                nudEMA_RetardoIni.Value = strValor
                            Case nudEMA_SampleInterval.Name
                                ' Maximum is raised to 99 first, so an interval up to 99 is
                                ' accepted even if an earlier timeout line lowered the cap.
                                nudEMA_SampleInterval.Maximum = 99
                                nudEMA_SampleInterval.Value = strValor
                            Case cmbEMA_WinDir.Name
                                cmbEMA_WinDir.SelectedIndex = strValor
                            Case nudEMA_TimeOut.Name
                                nudEMA_TimeOut.Value = strValor
                                nudEMA_SampleInterval.Maximum = strValor
                            Case cmbExtOut_State1.Name
                                cmbExtOut_State1.SelectedIndex = strValor
                            Case nudExtOut_Temp1.Name
                                nudExtOut_Temp1.Value = strValor
                            Case cmbExtOut_State2.Name
                                cmbExtOut_State2.SelectedIndex = strValor
                            Case nudExtOut_Temp2.Name
                                nudExtOut_Temp2.Value = strValor
                            Case cmbExtOut_State3.Name
                                cmbExtOut_State3.SelectedIndex = strValor
                            Case nudExtOut_Temp3.Name
                                nudExtOut_Temp3.Value = strValor
                            Case cmbExtOut_State4.Name
                                cmbExtOut_State4.SelectedIndex = strValor
                            Case nudExtOut_Temp4.Name
                                nudExtOut_Temp4.Value = strValor
                            Case cmbExt_Func1.Name
                                cmbExt_Func1.SelectedIndex = strValor
                            Case cmbExt_State1.Name
                                cmbExt_State1.SelectedIndex = strValor
                            Case nudExt_Temp1.Name
                                nudExt_Temp1.Value = strValor
                            Case cmbExt_Func2.Name
                                cmbExt_Func2.SelectedIndex = strValor
                            Case cmbExt_State2.Name
                                cmbExt_State2.SelectedIndex = strValor
                            Case nudExt_Temp2.Name
                                nudExt_Temp2.Value = strValor
                            Case cmbExt_Func3.Name
                                cmbExt_Func3.SelectedIndex = strValor
                            Case cmbExt_State3.Name
                                cmbExt_State3.SelectedIndex = strValor
                            Case nudExt_Temp3.Name
                                nudExt_Temp3.Value = strValor
                            Case cmbExt_Func4.Name
                                cmbExt_Func4.SelectedIndex = strValor
                            Case cmbExt_State4.Name
                                cmbExt_State4.SelectedIndex = strValor
                            Case nudExt_Temp4.Name
                                nudExt_Temp4.Value = strValor
                            Case nudExt_Min1.Name
                                nudExt_Min1.Value = strValor
                            Case nudExt_Min2.Name
                                nudExt_Min2.Value = strValor
                            Case nudExt_Min3.Name
                                nudExt_Min3.Value = strValor
                            Case nudExt_Min4.Name
                                nudExt_Min4.Value = strValor
                            Case nudAn1_vBatAl_ON.Name
                                ' Outside TELSAREX mode the analog and power fields in the file
                                ' are skipped silently and the form keeps its current values.
                                If mvarModoUsuario = MODO_USUARIO.TELSAREX Then nudAn1_vBatAl_ON.Value = strValor
                            Case nudAn1_vBatAl_OFF.Name
                                If mvarModoUsuario = MODO_USUARIO.TELSAREX Then nudAn1_vBatAl_OFF.Value = strValor
                            Case nudAn1_FactA.Name
                                If mvarModoUsuario = MODO_USUARIO.TELSAREX Then nudAn1_FactA.Value = strValor
                            Case cmbAn1_FactB_Signo.Name
                                If mvarModoUsuario = MODO_USUARIO.TELSAREX Then cmbAn1_FactB_Signo.SelectedIndex = strValor
                            Case nudAn1_FactB.Name
                                If mvarModoUsuario = MODO_USUARIO.TELSAREX Then nudAn1_FactB.Value = strValor
                            Case nudAn2_vBatAl_ON.Name
                                If mvarModoUsuario = MODO_USUARIO.TELSAREX Then nudAn2_vBatAl_ON.Value = strValor
                            Case nudAn2_vBatAl_OFF.Name
                                If mvarModoUsuario = MODO_USUARIO.TELSAREX Then nudAn2_vBatAl_OFF.Value = strValor
                            Case nudAn2_FactA.Name
                                If mvarModoUsuario = MODO_USUARIO.TELSAREX Then nudAn2_FactA.Value = strValor
                            Case cmbAn2_FactB_Signo.Name
                                If mvarModoUsuario = MODO_USUARIO.TELSAREX Then cmbAn2_FactB_Signo.SelectedIndex = strValor
                            Case nudAn2_FactB.Name
                                If mvarModoUsuario = MODO_USUARIO.TELSAREX Then nudAn2_FactB.Value = strValor
                            Case nudPowerBatON.Name
                                If mvarModoUsuario = MODO_USUARIO.TELSAREX Then nudPowerBatON.Value = strValor
                            Case nudPowerBatOFF.Name
                                If mvarModoUsuario = MODO_USUARIO.TELSAREX Then nudPowerBatOFF.Value = strValor
                        End Select
                    End If
                Next
            End If
            ' Any two-field line sets strValor, matched or not, so the message reflects only the
            ' last such line having a non-empty value. A cancelled dialog leaves strValor empty
            ' and shows nothing.
            If strValor <> "" Then
                MsgBox("Process done correctly.", MsgBoxStyle.Information)
            End If

        Catch ex As Exception
            ' The message comes from the first failing conversion or read. Fields loaded before it
            ' keep their new values.
            MsgBox(ex.Message, MsgBoxStyle.Critical)
        End Try

    End Sub


#End Region

#Region "Conectar con Lorbeza"

    ''' <summary>
    ''' Rebuilds the port list from the machine's current serial port names plus a final "IP" entry.
    ''' It then reselects the previous choice only if an item with exactly that text still exists.
    ''' </summary>
    Public Sub RellenarComboComs()

        Try
            Dim elCOMseleccionado As String

            'Obtiene la lista de COM disponibles
            Dim elPuerto As String
            ' The current text is saved before Items.Clear so the selection can be restored
            ' afterwards.
            elCOMseleccionado = cmbListaPuertos.Text

            'Borramos combo
            cmbListaPuertos.Items.Clear()

            'Rellenamos combo
            For Each elPuerto In My.Computer.Ports.SerialPortNames
                cmbListaPuertos.Items.Add(elPuerto)
            Next
            ' "IP" is always added last. The other routines look for "IP" or "COM" in the selected
            ' text to choose the transport.
            cmbListaPuertos.Items.Add("IP")
            If cmbListaPuertos.FindStringExact(elCOMseleccionado) > -1 Then
                cmbListaPuertos.SelectedIndex = cmbListaPuertos.FindStringExact(elCOMseleccionado)
            End If

        Catch ex As Exception
            MsgBox(Err().Description, MsgBoxStyle.Critical)
        End Try

    End Sub

    ''' <summary>
    ''' Returns True at once when comActivo is already open, without reapplying the port name or
    ''' speed. Choosing another port therefore takes effect only after DesconectarCom.
    ''' </summary>
    Public Function ConectarCom() As Boolean

        Try
            If comActivo.IsOpen Then Return True

            ' InStr returns 0 when "COM" is absent, so the "IP" entry and an empty selection are
            ' rejected here.
            If InStr(cmbListaPuertos.Text, "COM") = 0 Then
                MsgBox("You must select a valid serial port", MsgBoxStyle.Exclamation)
                Return False
            End If

            'Establece parámetros de conexión serie
            'puerto COM
            comActivo.WriteTimeout = 7000
            ' Only the timeout, port name, speed, data bits and handshake are set here. Parity and
            ' stop bits keep whatever values comActivo already has.
            comActivo.PortName = cmbListaPuertos.Text
            comActivo.BaudRate = 38400
            comActivo.DataBits = 8
            comActivo.Handshake = System.IO.Ports.Handshake.None

            'Abre la conexión serie
            Try
                ' A failed open is retried once after Mi_Sleep(1000). A second failure falls to
                ' the outer Catch, which shows the error and returns False.
                comActivo.Open()
            Catch ex As Exception
                Mi_Sleep(1000)
                comActivo.Open()
            End Try
            Return True
        Catch
            MsgBox(Err().Description, MsgBoxStyle.Critical)
            Return False
        End Try

    End Function

    ''' <summary>
    ''' lblIntento is hidden on every call, even when the port is already closed, which returns
    ''' True.
    ''' </summary>
    Public Function DesconectarCom() As Boolean
        Try
            lblIntento.Visible = False
            If Not comActivo.IsOpen Then Return True
            ' Both buffers are emptied before closing, so unread or unsent bytes from this session
            ' are dropped rather than kept for the next open.
            comActivo.DiscardInBuffer()
            comActivo.DiscardOutBuffer()
            comActivo.Close()
            Return True
        Catch
            MsgBox(Err().Description, MsgBoxStyle.Critical)
            Return False
        End Try
    End Function

    Private Sub LnkRefrescarCOM_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lnkRefrescarCOM.LinkClicked
        RellenarComboComs()
    End Sub

    ''' <summary>
    ''' Enables or disables, together, the COM panel and the device and file buttons that could
    ''' start another operation during a transfer.
    ''' </summary>
    Private Sub HabilitarControles(Valor As Boolean)

        Try
            pnlCOM.Enabled = Valor
            btnLeerDispositivo.Enabled = Valor
            btnEscribirDispositivo.Enabled = Valor
            btnLeerFichero.Enabled = Valor
            btnEscribirFichero.Enabled = Valor
            btnBorrarMemo.Enabled = Valor
        Catch ex As Exception
            ' If any assignment throws, everything is re-enabled so the form is not left stuck
            ' with its buttons disabled.
            MsgBox(ex.Message)
            pnlCOM.Enabled = True
            btnLeerDispositivo.Enabled = True
            btnEscribirDispositivo.Enabled = True
            btnLeerFichero.Enabled = True
            btnEscribirFichero.Enabled = True
            btnBorrarMemo.Enabled = True
        End Try
    End Sub

    Private Sub BtnEscribirDispositivo_Click(sender As Object, e As EventArgs) Handles btnEscribirDispositivo.Click

        Try
            ' Any text without "IP" is treated as a serial port and must contain "COM". Otherwise
            ' the existing ClienteIP connection is used.
            If InStr(cmbListaPuertos.Text, "IP") = 0 Then
                If InStr(cmbListaPuertos.Text, "COM") = 0 Then
                    MsgBox("You must select a valid serial port", MsgBoxStyle.Exclamation)
                    Exit Sub
                End If
                ' ConectarCom's return value is not used here. The IsOpen check below decides
                ' whether to go on.
                ConectarCom()
                If Not comActivo.IsOpen Then
                    MsgBox("No conecction", MsgBoxStyle.Exclamation)
                    Exit Sub
                End If
            Else
                ' The IP link is opened automatically only when the connect button still reads
                ' "OPEN". Any other button text means the user must connect by hand.
                If Not ClienteIP.EstoyConectado And btnIPConectar.Text = "OPEN" Then
                    btnIPConectar_click(Nothing, Nothing)
                End If
                If Not ClienteIP.EstoyConectado Then
                    MsgBox("Open IP connection", MsgBoxStyle.Exclamation)
                    Exit Sub
                End If
            End If

            ' In the user mode whose value is 0, the device must have been read first, as recorded
            ' in mvarBalizaLeida. Other modes skip this check.
            If Not mvarBalizaLeida AndAlso mvarModoUsuario = 0 Then
                MsgBox("You must read the beacon before editing.", MsgBoxStyle.Exclamation)
                Exit Sub
            End If

            ' RevisionPreviaDeDatos decides whether the form data may be sent. The re-enable and
            ' cursor reset here and after a "No" answer change nothing, since the controls have
            ' not yet been disabled.
            If Not RevisionPreviaDeDatos() Then
                HabilitarControles(True)
                Me.Cursor = Cursors.Default
                Exit Sub
            End If

            If MsgBox("All the configuration will be written to the device. Continue?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question) = MsgBoxResult.No Then
                HabilitarControles(True)
                Me.Cursor = Cursors.Default
                Exit Sub
            End If

            Me.Cursor = Cursors.WaitCursor
            ' Controls are disabled only for the transfer itself, after every check and the
            ' confirmation have passed.
            HabilitarControles(False)
            ' The success message appears only when Montar_y_EnviarTrama returns True. A False
            ' result shows nothing here and leaves any report to that routine.
            If Montar_y_EnviarTrama(1, 0) Then
                MsgBox("Configuration updated and saved correctly.", MsgBoxStyle.Information)
            End If
            HabilitarControles(True)
            ' Only the serial port is closed here, even after an IP transfer. DesconectarCom
            ' returns True at once when the port is not open, so the IP connection stays up.
            DesconectarCom()
            Me.Cursor = Cursors.Default

        Catch ex As Exception
            ' On any exception the cursor and controls are restored and the serial port is closed,
            ' so the next attempt starts from a closed port.
            Me.Cursor = Cursors.Default
            HabilitarControles(True)
            MsgBox("Error editing configuration.", MsgBoxStyle.Critical)
            DesconectarCom()
        End Try

    End Sub
#End Region

End Class
