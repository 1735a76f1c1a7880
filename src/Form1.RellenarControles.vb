' Decodes a configuration frame received from the device and loads its values into the form's
' controls, returning True when a frame was applied. The frame's 24-bit start address picks one of
' two fixed layouts, and a single running offset Pos walks the data bytes in order, so each
' field's position depends on the sizes of all fields before it. In the first layout, the channel
' combos are filled earlier in the same call, and their selected indexes then choose which device
' blocks are decoded. Each raw value is passed through Verificar_Limites_Control, together with
' its control and a label, before it is assigned.
Imports System.IO.Ports

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    '   Rutina que interpreta la trama recibida del equipo y rellena los controles en pantalla
    Private Function Rellenar_Controles_Formulario(ByVal TramaIn() As Byte) As Boolean


        ' Everything runs inside one Try, so a frame too short for the indexes used below, or any
        ' other exception, ends the call with False. Any controls already filled stay as they are.
        Try
            'INICIALIZACION -----------------------------------------------------------------------------------------------------------------------------
            Dim Pos As Integer = 0 'Posición del byte del buffer que se está analizando
            ' Bytes 7 to 9 form a big-endian 24-bit start address; for example 0x00, 0x01, 0x20
            ' gives 288. Only two values of it are decoded below.
            Dim PosIni As Integer = TramaIn(7) * 65536 + TramaIn(8) * 256 + TramaIn(9)
            ' The payload excludes the 11 header bytes and the last 2 bytes. The upper bound is
            ' Length - 14, so the array has Length - 13 elements: a 100-byte frame yields 87 data
            ' bytes.
            Dim Datos() As Byte = New Byte((TramaIn.Length - 1) - 13) {}
            Dim Media As Double
            Dim Factor As Long
            Dim IntervaloMuestreo As Byte
            Dim i As Integer

            ' Datos(0) corresponds to TramaIn(11), and every Pos offset below counts from there.
            Array.Copy(TramaIn, 11, Datos, 0, TramaIn.Length - 13)
            Media = 0
            ' Average of all data bytes as a Double. It equals 255 only when every byte is 0xFF,
            ' which the first layout relies on. An empty payload gives 0/0, which is NaN and never
            ' 255.
            For i = 0 To Datos.Length - 1
                Media = Media + Datos(i)
            Next
            Media = Media / Datos.Length

            If PosIni = CTE_POSINI_TRAMA_1 Then
                ' An all-0xFF payload is reported as an unrecorded configuration and returns False
                ' before any control is touched.
                If Media = 255 Then
                    MsgBox("It is not possible to read the beacon configuration as it has not been recorded.", MsgBoxStyle.Information)
                    Return False
                End If
                Pos = 0
                ' The channel combos are filled first because their SelectedIndex values later
                ' choose the device blocks. Here the raw byte is used directly as the index.
                cmbCanal2.SelectedIndex = Verificar_Limites_Control(Datos(Pos), cmbCanal2, "Channel 2")
                Pos = Pos + 1

                cmbCanal3.SelectedIndex = Verificar_Limites_Control(Datos(Pos), cmbCanal3, "Channel 3")
                Pos = Pos + 1

                ' Communication type bytes are 1-based on the device, so a byte of 1 becomes index
                ' 0.
                cmbAIS_TipoComm.SelectedIndex = Verificar_Limites_Control(Datos(Pos) - 1, cmbAIS_TipoComm, "AIS: Comm. type")
                Pos = Pos + 1

                cmbAIS_Baudrate.SelectedIndex = Verificar_Limites_Control(Datos(Pos), cmbAIS_Baudrate, "AIS: Baudrate")
                Pos = Pos + 1

                cmbAIS_ResetOutput.SelectedIndex = Verificar_Limites_Control(Datos(Pos), cmbAIS_ResetOutput, "AIS: Reset output")
                Pos = Pos + 1

                ' Checked only when the byte is exactly 1; 0 or any other value leaves it
                ' unchecked.
                chkAIS_Msg21.Checked = (Datos(Pos) = 1)
                Pos = Pos + 1

                cmbAIS_Light.SelectedIndex = Verificar_Limites_Control(Datos(Pos), cmbAIS_Light, "AIS: Light2")
                Pos = Pos + 1

                cmbAIS_ErrorLight.SelectedIndex = Verificar_Limites_Control(Datos(Pos), cmbAIS_ErrorLight, "AIS: Error light")
                Pos = Pos + 1


                ' After this byte Pos is 9, where the four coordinates begin.
                chkAIS_Msg12.Checked = (Datos(Pos) = 1)
                Pos = Pos + 1

                '---trama 1

                Dim Grados As Integer = 0
                ' BytesToCoordGeograficas fills Grados, Minutos and Ind on each call, and the same
                ' three variables are reused for all four coordinates.
                Dim Minutos As String = "0"
                Dim Ind As Integer = 0

                ' Each coordinate takes 4 bytes from Datos at Pos. The Ind result goes straight
                ' into the matching combo without a limit check.
                BytesToCoordGeograficas(Datos, Pos, Grados, Minutos, Ind)
                nudLatA_grados.Value = Verificar_Limites_Control(Grados, nudLatA_grados, "Lat A (º)")
                nudLatA_min.Value = Verificar_Limites_Control(Minutos, nudLatA_min, "Lat A (')")
                cmbLatA.SelectedIndex = Ind
                Pos = Pos + 4

                BytesToCoordGeograficas(Datos, Pos, Grados, Minutos, Ind)
                nudLonA_grados.Value = Verificar_Limites_Control(Grados, nudLonA_grados, "Lon A (º)")
                nudLonA_min.Value = Verificar_Limites_Control(Minutos, nudLonA_min, "Lon A (')")
                cmbLonA.SelectedIndex = Ind
                Pos = Pos + 4

                BytesToCoordGeograficas(Datos, Pos, Grados, Minutos, Ind)
                nudLatB_grados.Value = Verificar_Limites_Control(Grados, nudLatB_grados, "Lat B (º)")
                nudLatB_min.Value = Verificar_Limites_Control(Minutos, nudLatB_min, "Lat B (')")
                cmbLatB.SelectedIndex = Ind
                Pos = Pos + 4

                BytesToCoordGeograficas(Datos, Pos, Grados, Minutos, Ind)
                nudLonB_grados.Value = Verificar_Limites_Control(Grados, nudLonB_grados, "Lon B (º)")
                nudLonB_min.Value = Verificar_Limites_Control(Minutos, nudLonB_min, "Lon B (')")
                cmbLonB.SelectedIndex = Ind
                ' After the four coordinates Pos is 25.
                Pos = Pos + 4

                Dim Cadena(0 To 47) As Byte
                ' The text field occupies the 48 bytes at offsets 25 to 72.
                Array.Copy(Datos, Pos, Cadena, 0, 48)

                ' Bits6ToText decodes the bits produced by BytesToBits. Every '@' in the result is
                ' then removed, including any in the middle, not just trailing ones.
                Dim Mensaje As String = Bits6ToText(BytesToBits(Cadena), 0, -1)
                txtAIS_Mensaje.Text = Mensaje.Replace("@", "")
                Pos = Pos + 48

                ' The 15 bytes after the text are not decoded here. Skipping them puts the channel
                ' 2 device block at offset 88.
                Pos = Pos + 15
                ' Each of the four handled cases consumes exactly 12 bytes, so the channel 3 block
                ' starts at offset 100. A channel index matching none of the cases leaves Pos
                ' unchanged at 88.
                Select Case cmbCanal2.SelectedIndex
                    Case ENUM_PUERTOS.BaseStation
                        cmbEB_TipoComm.SelectedIndex = Verificar_Limites_Control(Datos(Pos) - 1, cmbEB_TipoComm, "Base station: Comm. type")
                        Pos = Pos + 1

                        cmbEB_Baudrate.SelectedIndex = Verificar_Limites_Control(Datos(Pos), cmbEB_Baudrate, "Base station: Baudrate")
                        Pos = Pos + 1

                        cmbEB_ResetOutput.SelectedIndex = Verificar_Limites_Control(Datos(Pos), cmbEB_ResetOutput, "Base station: Reset output")
                        Pos = Pos + 1

                        ' Three bytes are skipped so that the keep-alive byte sits at block offset
                        ' 6, the same place in the BaseStation and Oceancom blocks.
                        Pos = Pos + 3
                        ' The keep-alive byte is in tenths, and "/" is floating division in Visual
                        ' Basic, so a byte of 25 becomes 2.5.
                        nudEB_KeepAlive.Value = Verificar_Limites_Control(Datos(Pos) / 10, nudEB_KeepAlive, "Base station: Keep alive")
                        Pos = Pos + 1

                        ' The final 5 bytes pad the block to its fixed 12 bytes.
                        Pos = Pos + 5
                    Case ENUM_PUERTOS.Oceancom
                        cmbOC_TipoComm.SelectedIndex = Verificar_Limites_Control(Datos(Pos) - 1, cmbOC_TipoComm, "Oceancom: Comm. type")
                        Pos = Pos + 1

                        cmbOC_Baudrate.SelectedIndex = Verificar_Limites_Control(Datos(Pos), cmbOC_Baudrate, "Oceancom: Baudrate")
                        Pos = Pos + 1

                        cmbOC_ResetOutput.SelectedIndex = Verificar_Limites_Control(Datos(Pos), cmbOC_ResetOutput, "Oceancom: Reset output")
                        Pos = Pos + 1

                        Pos = Pos + 3
                        nudOC_KeepAlive.Value = Verificar_Limites_Control(Datos(Pos) / 10, nudOC_KeepAlive, "Oceancom: Keep alive")
                        Pos = Pos + 1

                        Pos = Pos + 5
                    Case ENUM_PUERTOS.EMA
                        cmbEMA_TipoComm.SelectedIndex = Verificar_Limites_Control(Datos(Pos) - 1, cmbEMA_TipoComm, "EMA: Comm. type")
                        Pos = Pos + 1

                        cmbEMA_Baudrate.SelectedIndex = Verificar_Limites_Control(Datos(Pos), cmbEMA_Baudrate, "EMA: Baudrate")
                        Pos = Pos + 1

                        cmbEMA_ResetOutput.SelectedIndex = Verificar_Limites_Control(Datos(Pos), cmbEMA_ResetOutput, "EMA: Reset output")
                        Pos = Pos + 1

                        nudEMA_RetardoIni.Value = Verificar_Limites_Control(Datos(Pos), nudEMA_RetardoIni, "EMA: Initial delay")
                        Pos = Pos + 1

                        ' The sample interval is held back until the timeout has been read,
                        ' because its control's Maximum is set from the timeout.
                        IntervaloMuestreo = Datos(Pos)
                        Pos = Pos + 1

                        cmbEMA_WinDir.SelectedIndex = Verificar_Limites_Control(Datos(Pos), cmbEMA_WinDir, "EMA: Wind dir)")
                        Pos = Pos + 1

                        nudEMA_TimeOut.Value = Verificar_Limites_Control(Datos(Pos), nudEMA_TimeOut, "EMA: Valid data timeout")
                        Pos = Pos + 1

                        ' Maximum is set before Value because a NumericUpDown rejects a Value
                        ' outside Minimum to Maximum. The limit must already match the timeout
                        ' when the interval is assigned.
                        nudEMA_SampleInterval.Maximum = nudEMA_TimeOut.Value
                        nudEMA_SampleInterval.Value = Verificar_Limites_Control(IntervaloMuestreo, nudEMA_SampleInterval, "EMA: Sample interval")
                        Pos = Pos + 5

                    Case ENUM_PUERTOS.Deshabilitado
                        ' A disabled channel still owns its 12 bytes, so they are skipped to keep
                        ' the channel 3 block aligned.
                        Pos = Pos + 12
                End Select

                ' Channel 3 writes to the same controls as channel 2. If both channels select the
                ' same device, the channel 3 values overwrite the ones just written.
                Select Case cmbCanal3.SelectedIndex
                    Case ENUM_PUERTOS.BaseStation
                        cmbEB_TipoComm.SelectedIndex = Verificar_Limites_Control(Datos(Pos) - 1, cmbEB_TipoComm, "Base station: Comm. type")
                        Pos = Pos + 1

                        cmbEB_Baudrate.SelectedIndex = Verificar_Limites_Control(Datos(Pos), cmbEB_Baudrate, "Base station: Baudrate")
                        Pos = Pos + 1

                        cmbEB_ResetOutput.SelectedIndex = Verificar_Limites_Control(Datos(Pos), cmbEB_ResetOutput, "Base station: Reset output")
                        Pos = Pos + 1

                        Pos = Pos + 3
                        nudEB_KeepAlive.Value = Verificar_Limites_Control(Datos(Pos) / 10, nudEB_KeepAlive, "Base station: Keep alive")
                        Pos = Pos + 1

                        Pos = Pos + 5
                    Case ENUM_PUERTOS.Oceancom
                        cmbOC_TipoComm.SelectedIndex = Verificar_Limites_Control(Datos(Pos) - 1, cmbOC_TipoComm, "Oceancom: Comm. type")
                        Pos = Pos + 1

                        cmbOC_Baudrate.SelectedIndex = Verificar_Limites_Control(Datos(Pos), cmbOC_Baudrate, "Oceancom: Baudrate")
                        Pos = Pos + 1

                        cmbOC_ResetOutput.SelectedIndex = Verificar_Limites_Control(Datos(Pos), cmbOC_ResetOutput, "Oceancom: Reset output")
                        Pos = Pos + 1

                        Pos = Pos + 3
                        nudOC_KeepAlive.Value = Verificar_Limites_Control(Datos(Pos) / 10, nudOC_KeepAlive, "Oceancom: Keep alive")
                        Pos = Pos + 1

                        Pos = Pos + 5
                    Case ENUM_PUERTOS.EMA
                        cmbEMA_TipoComm.SelectedIndex = Verificar_Limites_Control(Datos(Pos) - 1, cmbEMA_TipoComm, "EMA: Comm. type")
                        Pos = Pos + 1

                        cmbEMA_Baudrate.SelectedIndex = Verificar_Limites_Control(Datos(Pos), cmbEMA_Baudrate, "EMA: Baudrate")
                        Pos = Pos + 1

                        cmbEMA_ResetOutput.SelectedIndex = Verificar_Limites_Control(Datos(Pos), cmbEMA_ResetOutput, "EMA: Reset output")
                        Pos = Pos + 1

                        nudEMA_RetardoIni.Value = Verificar_Limites_Control(Datos(Pos), nudEMA_RetardoIni, "EMA: Initial delay")
                        Pos = Pos + 1

                        IntervaloMuestreo = Datos(Pos)
                        Pos = Pos + 1

                        cmbEMA_WinDir.SelectedIndex = Verificar_Limites_Control(Datos(Pos), cmbEMA_WinDir, "EMA: Wind dir)")
                        Pos = Pos + 1

                        nudEMA_TimeOut.Value = Verificar_Limites_Control(Datos(Pos), nudEMA_TimeOut, "EMA: Valid data timeout")
                        Pos = Pos + 1

                        nudEMA_SampleInterval.Maximum = nudEMA_TimeOut.Value
                        nudEMA_SampleInterval.Value = Verificar_Limites_Control(IntervaloMuestreo, nudEMA_SampleInterval, "EMA: Sample interval")
                        Pos = Pos + 5

                    Case ENUM_PUERTOS.Deshabilitado
                        Pos = Pos + 12
                End Select
                ' Frame 1 is complete here, so the frame 4 branch is not reached.
                Return True

            End If
            ' A start address matching neither constant skips both branches, and the function then
            ' returns False, the Boolean default.
            If PosIni = CTE_POSINI_TRAMA_4 Then '--------------------- SE ACTUALIZA LA VENTANA CORRESPONDIENTE A LA TRAMA 4 --------------------------- 
                ' Frame 4 has no all-0xFF check, and its layout starts again at Datos(0).
                Pos = 0

                '---trama 4
                '---External output
                cmbExtOut_State1.SelectedIndex = Verificar_Limites_Control(Datos(Pos), cmbExtOut_State1, "External output: State 1")
                Pos = Pos + 1

                ' Timings are 2-byte big-endian values in tenths: 0x01, 0x2C is 300, shown as
                ' 30.0. The Byte widens to Integer when multiplied by 256, so the largest value,
                ' 65535, fits.
                nudExtOut_Temp1.Value = Verificar_Limites_Control((Datos(Pos) * 256 + Datos(Pos + 1)) / 10, nudExtOut_Temp1, "External output: Timing 1")
                Pos = Pos + 2

                cmbExtOut_State2.SelectedIndex = Verificar_Limites_Control(Datos(Pos), cmbExtOut_State2, "External output: State 2")
                Pos = Pos + 1

                nudExtOut_Temp2.Value = Verificar_Limites_Control((Datos(Pos) * 256 + Datos(Pos + 1)) / 10, nudExtOut_Temp2, "External output: Timing 2")
                Pos = Pos + 2

                cmbExtOut_State3.SelectedIndex = Verificar_Limites_Control(Datos(Pos), cmbExtOut_State3, "External output: State 3")
                Pos = Pos + 1

                nudExtOut_Temp3.Value = Verificar_Limites_Control((Datos(Pos) * 256 + Datos(Pos + 1)) / 10, nudExtOut_Temp3, "External output: Timing 3")
                Pos = Pos + 2

                cmbExtOut_State4.SelectedIndex = Verificar_Limites_Control(Datos(Pos), cmbExtOut_State4, "External output: State 4")
                Pos = Pos + 1

                nudExtOut_Temp4.Value = Verificar_Limites_Control((Datos(Pos) * 256 + Datos(Pos + 1)) / 10, nudExtOut_Temp4, "External output: Timing 4")
                ' The four outputs take 3 bytes each, leaving Pos at 12.
                Pos = Pos + 2

                '---External input
                cmbExt_Func1.SelectedIndex = Verificar_Limites_Control(Datos(Pos), cmbExt_Func1, "External input: Functionality 1")
                ' Each input uses 5 bytes: function, state, a 2-byte timing in tenths and a
                ' one-byte minutes value. The four inputs end at offset 32.
                Pos = Pos + 1

                cmbExt_State1.SelectedIndex = Verificar_Limites_Control(Datos(Pos), cmbExt_State1, "External input: State 1")
                Pos = Pos + 1

                nudExt_Temp1.Value = Verificar_Limites_Control((Datos(Pos) * 256 + Datos(Pos + 1)) / 10, nudExt_Temp1, "External input: Timing 1")
                Pos = Pos + 2

                nudExt_Min1.Value = Verificar_Limites_Control(Datos(Pos), nudExt_Min1, "External input: Timing(min) 1")
                Pos = Pos + 1

                cmbExt_Func2.SelectedIndex = Verificar_Limites_Control(Datos(Pos), cmbExt_Func2, "External input: Functionality 2")
                Pos = Pos + 1

                cmbExt_State2.SelectedIndex = Verificar_Limites_Control(Datos(Pos), cmbExt_State2, "External input: State 2")
                Pos = Pos + 1

                nudExt_Temp2.Value = Verificar_Limites_Control((Datos(Pos) * 256 + Datos(Pos + 1)) / 10, nudExt_Temp2, "External input: Timing 2")
                Pos = Pos + 2

                nudExt_Min2.Value = Verificar_Limites_Control(Datos(Pos), nudExt_Min2, "External input: Timing(min) 2")
                Pos = Pos + 1

                cmbExt_Func3.SelectedIndex = Verificar_Limites_Control(Datos(Pos), cmbExt_Func3, "External input: Functionality 3")
                Pos = Pos + 1

                cmbExt_State3.SelectedIndex = Verificar_Limites_Control(Datos(Pos), cmbExt_State3, "External input: State 3")
                Pos = Pos + 1

                nudExt_Temp3.Value = Verificar_Limites_Control((Datos(Pos) * 256 + Datos(Pos + 1)) / 10, nudExt_Temp3, "External input: Timing 3")
                Pos = Pos + 2

                nudExt_Min3.Value = Verificar_Limites_Control(Datos(Pos), nudExt_Min3, "External input: Timing(min) 3")
                Pos = Pos + 1

                cmbExt_Func4.SelectedIndex = Verificar_Limites_Control(Datos(Pos), cmbExt_Func4, "External input: Functionality 4")
                Pos = Pos + 1

                cmbExt_State4.SelectedIndex = Verificar_Limites_Control(Datos(Pos), cmbExt_State4, "External input: State 4")
                Pos = Pos + 1

                nudExt_Temp4.Value = Verificar_Limites_Control((Datos(Pos) * 256 + Datos(Pos + 1)) / 10, nudExt_Temp4, "External input: Timing 4")
                Pos = Pos + 2

                nudExt_Min4.Value = Verificar_Limites_Control(Datos(Pos), nudExt_Min4, "External input: Timing(min) 4")
                Pos = Pos + 1

                ' Battery thresholds are 2-byte big-endian values in hundredths: 0x04, 0xB0 is
                ' 1200, shown as 12.00.
                nudAn1_vBatAl_ON.Value = Verificar_Limites_Control((Datos(Pos) * 256 + Datos(Pos + 1)) / 100, nudAn1_vBatAl_ON, "An 1: Battery Alarm ON")
                Pos = Pos + 2

                nudAn1_vBatAl_OFF.Value = Verificar_Limites_Control((Datos(Pos) * 256 + Datos(Pos + 1)) / 100, nudAn1_vBatAl_OFF, "An 1: Battery Alarm OFF")
                Pos = Pos + 2

                ' Factor A is a 3-byte unsigned value in hundredths. Factor is Long so the full
                ' range fits.
                Factor = BytesToUint32(Datos, Pos, 3)
                ' Factor A occupies offsets 36 to 38, right after the two thresholds.
                Pos = Pos + 3
                ' Dividing by 100 gives two decimals, so 12345 becomes 123.45.
                nudAn1_FactA.Value = Verificar_Limites_Control(Factor / 100, nudAn1_FactA, "An 1: Factor A")

                ' Factor B is a 4-byte value at offsets 39 to 42. Its sign is decoded separately
                ' from its magnitude.
                Factor = BytesToUint32(Datos, Pos, 4)
                Pos = Pos + 4
                ' Values from 2147483648 up encode negatives as 2147483648 minus the value, e.g.
                ' 2147483748 gives -100. Exactly 2147483648 is a negative zero and gives 0.
                Factor = IIf(Factor >= 2147483648, 2147483648 - Factor, Factor)

                ' The sign goes to the combo as index 1 for negative and 0 otherwise, and the
                ' control gets the absolute value. For example, 2147483748 gives index 1 and 1.00.
                cmbAn1_FactB_Signo.SelectedIndex = IIf(Factor < 0, 1, 0)
                nudAn1_FactB.Value = Verificar_Limites_Control(Math.Abs(Factor) / 100, nudAn1_FactB, "An 1: Factor B")

                ' Analog 2 repeats the analog 1 layout from offset 43: two thresholds, a 3-byte
                ' Factor A and a 4-byte Factor B, ending at offset 54.
                nudAn2_vBatAl_ON.Value = Verificar_Limites_Control((Datos(Pos) * 256 + Datos(Pos + 1)) / 100, nudAn2_vBatAl_ON, "An 2: Battery Alarm ON")
                Pos = Pos + 2

                nudAn2_vBatAl_OFF.Value = Verificar_Limites_Control((Datos(Pos) * 256 + Datos(Pos + 1)) / 100, nudAn2_vBatAl_OFF, "An 2: Battery Alarm OFF")
                Pos = Pos + 2

                Factor = BytesToUint32(Datos, Pos, 3)
                Pos = Pos + 3
                nudAn2_FactA.Value = Verificar_Limites_Control(Factor / 100, nudAn2_FactA, "An 2: Factor A")

                Factor = BytesToUint32(Datos, Pos, 4)
                Pos = Pos + 4
                Factor = IIf(Factor >= 2147483648, 2147483648 - Factor, Factor)
                cmbAn2_FactB_Signo.SelectedIndex = IIf(Factor < 0, 1, 0)
                nudAn2_FactB.Value = Verificar_Limites_Control(Math.Abs(Factor) / 100, nudAn2_FactB, "An 2: Factor B")

                ' The power thresholds occupy offsets 54 to 57.
                nudPowerBatON.Value = Verificar_Limites_Control((Datos(Pos) * 256 + Datos(Pos + 1)) / 100, nudPowerBatON, "Power: Battery Alarm ON")
                Pos = Pos + 2

                nudPowerBatOFF.Value = Verificar_Limites_Control((Datos(Pos) * 256 + Datos(Pos + 1)) / 100, nudPowerBatOFF, "Power: Battery Alarm OFF")
                Pos = Pos + 2

                ' The name starts at offset 58. txtName.MaxLength is passed as the length, so the
                ' text box's limit decides how many bytes are requested.
                txtName.Text = BytesToString(Datos, Pos, txtName.MaxLength)

                Return True


            End If
        Catch ex As Exception
            ' The exception itself is discarded, and only False reaches the caller.
            Return False
        End Try

    End Function

End Class
