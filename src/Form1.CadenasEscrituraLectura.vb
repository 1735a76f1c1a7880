' Converts the form's device settings into write frames and reads device replies back.
' MontarTramaEscrituraDispositivo packs the controls into byte buffers, wraps each buffer with
' MontarTrama_EscrituraGeneral at its own CTE_POSINI_TRAMA_ start, and returns the frames in send
' order. On the reading side, ProcesadoComun_RespuestaValorada turns known status words in a reply
' text into a message box and False. Procesar_Trama_Respuesta checks a received frame and passes a
' type 0, subtype 0 or 1 frame to Rellenar_Controles_Formulario. BytesToCoordGeograficas reverses
' the four-byte coordinate encoding used when writing.
Option Explicit On

Imports System.IO.Ports
Imports System.Text

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region "Cadena escritura"

    ''' <summary>
    ''' Returns two to four frames: the first general block, then one frame each for channel 2 and
    ''' channel 3 when that channel is enabled, then the final block. Any conversion that throws,
    ''' such as a scaled value above 255 going into a Byte, lands in the Catch and returns Nothing.
    ''' A Nothing from Uint32ToBytes also returns Nothing, so callers must check for Nothing before
    ''' sending.
    ''' </summary>
    Public Function MontarTramaEscrituraDispositivo() As List(Of Byte())

        Try
            Dim datosOut As New List(Of Byte())
            Dim bytesAux(3) As Byte
            Dim datosIn As Byte()
            ' The first block is 74 bytes: 2 channel selections, 7 AIS settings, 16 bytes of
            ' coordinates and 48 of message. That writes 73 bytes, so the last one stays zero.
            ReDim datosIn(74 - 1)
            ' i is the write cursor; each field advances it by its size, so the order of the
            ' statements is the byte layout the device receives.
            Dim i As Integer = 0

            'Canales IN-OUT
            'Config ch1
            datosIn(i) = CType(cmbCanal2.SelectedIndex, Byte)
            i += 1
            datosIn(i) = CType(cmbCanal3.SelectedIndex, Byte)
            i += 1

            'Config ch2
            datosIn(i) = CType(cmbAIS_TipoComm.SelectedIndex + 1, Byte)
            i += 1
            datosIn(i) = CType(cmbAIS_Baudrate.SelectedIndex, Byte)
            i += 1
            datosIn(i) = CType(cmbAIS_ResetOutput.SelectedIndex, Byte)
            i += 1
            ' IIf returns an Object, which is narrowed to Byte on assignment; checked becomes 1
            ' and unchecked 0.
            datosIn(i) = IIf(chkAIS_Msg21.Checked, 1, 0)
            i += 1

            datosIn(i) = CType(cmbAIS_Light.SelectedIndex, Byte)
            i += 1
            datosIn(i) = CType(cmbAIS_ErrorLight.SelectedIndex, Byte)
            i += 1
            datosIn(i) = IIf(chkAIS_Msg12.Checked, 1, 0)
            i += 1

            'Punto A
            Dim lValor As Int64

            ' Coordinates are stored in ten-thousandths of a minute: 43 degrees 21.5 minutes gives
            ' (43*60 + 21.5)*10000 = 26015000.
            lValor = CType(((nudLatA_grados.Value * 60) + nudLatA_min.Value) * 10000, Int64)
            If cmbLatA.SelectedIndex = 1 Then
                ' Direction index 1 is marked by adding 2^31, so 26015000 becomes 2173498648. As
                ' long as the magnitude stays below 2^31 (180 degrees is only 108000000), the top
                ' bit is free for this flag.
                lValor = lValor + CLng(2 ^ 31)
            End If
            ' Uint32ToBytes yields four bytes or Nothing; a Nothing aborts the whole build without
            ' any message.
            bytesAux = Uint32ToBytes(lValor)

            If Not IsNothing(bytesAux) Then
                datosIn(i) = bytesAux(0) : i += 1
                datosIn(i) = bytesAux(1) : i += 1
                datosIn(i) = bytesAux(2) : i += 1
                datosIn(i) = bytesAux(3) : i += 1
            Else
                Return Nothing
            End If

            lValor = CType(((nudLonA_grados.Value * 60) + nudLonA_min.Value) * 10000, Int64)
            If cmbLonA.SelectedIndex = 1 Then
                lValor = lValor + CLng(2 ^ 31)
            End If

            bytesAux = Uint32ToBytes(lValor)

            If Not IsNothing(bytesAux) Then
                datosIn(i) = bytesAux(0) : i += 1
                datosIn(i) = bytesAux(1) : i += 1
                datosIn(i) = bytesAux(2) : i += 1
                datosIn(i) = bytesAux(3) : i += 1
            Else
                Return Nothing
            End If


            'Punto B
            lValor = CType(((nudLatB_grados.Value * 60) + nudLatB_min.Value) * 10000, Int64)
            If cmbLatB.SelectedIndex = 1 Then
                lValor = lValor + CLng(2 ^ 31)
            End If
            bytesAux = Uint32ToBytes(lValor)

            If Not IsNothing(bytesAux) Then
                datosIn(i) = bytesAux(0) : i += 1
                datosIn(i) = bytesAux(1) : i += 1
                datosIn(i) = bytesAux(2) : i += 1
                datosIn(i) = bytesAux(3) : i += 1
            Else
                Return Nothing
            End If

            lValor = CType(((nudLonB_grados.Value * 60) + nudLonB_min.Value) * 10000, Int64)
            If cmbLonB.SelectedIndex = 1 Then
                lValor = lValor + CLng(2 ^ 31)
            End If

            bytesAux = Uint32ToBytes(lValor)

            If Not IsNothing(bytesAux) Then
                datosIn(i) = bytesAux(0) : i += 1
                datosIn(i) = bytesAux(1) : i += 1
                datosIn(i) = bytesAux(2) : i += 1
                datosIn(i) = bytesAux(3) : i += 1
            Else
                Return Nothing
            End If

            'Mensaje AIS
            Dim MessageAux As Byte()
            ' The message text is packed by TextoToBits6 and BitsToBytes, then fixed at 48 bytes:
            ' ReDim Preserve cuts a longer result and pads a shorter one with zeros.
            MessageAux = BitsToBytes(TextoToBits6(txtAIS_Mensaje.Text))
            ReDim Preserve MessageAux(47)
            For x As Integer = 0 To MessageAux.Length - 1
                datosIn(i) = MessageAux(x) : i += 1
            Next

            Dim _trama As Byte()
            ' Each block is wrapped by MontarTrama_EscrituraGeneral with its own CTE_POSINI_TRAMA_
            ' constant and passed through ArrayCopy before it is added to the list. datosIn is
            ' then given a fresh array by ReDim for the next block.
            _trama = MontarTrama_EscrituraGeneral(1, 0,
                                                  datosIn,
                                                  CTE_POSINI_TRAMA_1)
            datosOut.Add(ArrayCopy(_trama))

            'Configuración CANAL2

            If cmbCanal2.SelectedIndex > 0 Then 'Available channel 2
                ' Channel blocks are seven bytes. An index with no matching ENUM_PUERTOS case
                ' leaves all seven bytes at zero, and the frame is still sent.
                ReDim datosIn(7 - 1)
                i = 0
                ' Channels 2 and 3 read the same per-port controls, so choosing the same port type
                ' on both sends identical bytes in both frames.
                Select Case cmbCanal2.SelectedIndex '//1 EIA-485 //2 SERIE_OC //3 EMA
                    Case ENUM_PUERTOS.BaseStation
                        datosIn(i) = CType(cmbEB_TipoComm.SelectedIndex + 1, Byte) : i += 1
                        datosIn(i) = CType(cmbEB_Baudrate.SelectedIndex, Byte) : i += 1
                        datosIn(i) = CType(cmbEB_ResetOutput.SelectedIndex, Byte) : i += 1
                        datosIn(i) = 0 : i += 1
                        datosIn(i) = 0 : i += 1
                        datosIn(i) = 0 : i += 1
                        ' Keep-alive is sent in tenths: 2.5 becomes 25. Anything above 25.5
                        ' exceeds a Byte and throws, which ends in the Catch.
                        datosIn(i) = CType(nudEB_KeepAlive.Value * 10, Byte) : i += 1
                    Case ENUM_PUERTOS.Oceancom
                        datosIn(i) = CType(cmbOC_TipoComm.SelectedIndex + 1, Byte) : i += 1
                        datosIn(i) = CType(cmbOC_Baudrate.SelectedIndex, Byte) : i += 1
                        datosIn(i) = CType(cmbOC_ResetOutput.SelectedIndex, Byte) : i += 1
                        datosIn(i) = 0 : i += 1
                        datosIn(i) = 0 : i += 1
                        datosIn(i) = 0 : i += 1
                        datosIn(i) = CType(nudOC_KeepAlive.Value * 10, Byte) : i += 1
                    Case ENUM_PUERTOS.EMA
                        datosIn(i) = CType(cmbEMA_TipoComm.SelectedIndex + 1, Byte) : i += 1
                        datosIn(i) = CType(cmbEMA_Baudrate.SelectedIndex, Byte) : i += 1
                        datosIn(i) = CType(cmbEMA_ResetOutput.SelectedIndex, Byte) : i += 1
                        ' Only the EMA case fills the three bytes that the other port types leave
                        ' at zero.
                        datosIn(i) = CType(nudEMA_RetardoIni.Value, Byte) : i += 1
                        datosIn(i) = CType(nudEMA_SampleInterval.Value, Byte) : i += 1
                        datosIn(i) = CType(cmbEMA_WinDir.SelectedIndex, Byte) : i += 1
                        datosIn(i) = CType(nudEMA_TimeOut.Value, Byte) : i += 1
                End Select

                _trama = MontarTrama_EscrituraGeneral(1, 0,
                                                      datosIn,
                                                  CTE_POSINI_TRAMA_2)
                datosOut.Add(ArrayCopy(_trama))
            End If


            'Configuración CANAL3

            If cmbCanal3.SelectedIndex > 0 Then 'Available channel 3
                ReDim datosIn(7 - 1)
                i = 0
                Select Case cmbCanal3.SelectedIndex '//1 EIA-485 //2 SERIE_OC //3 EMA
                    Case ENUM_PUERTOS.BaseStation
                        datosIn(i) = CType(cmbEB_TipoComm.SelectedIndex + 1, Byte) : i += 1
                        datosIn(i) = CType(cmbEB_Baudrate.SelectedIndex, Byte) : i += 1
                        datosIn(i) = CType(cmbEB_ResetOutput.SelectedIndex, Byte) : i += 1
                        datosIn(i) = 0 : i += 1
                        datosIn(i) = 0 : i += 1
                        datosIn(i) = 0 : i += 1
                        datosIn(i) = CType(nudEB_KeepAlive.Value * 10, Byte) : i += 1
                    Case ENUM_PUERTOS.Oceancom
                        datosIn(i) = CType(cmbOC_TipoComm.SelectedIndex + 1, Byte) : i += 1
                        datosIn(i) = CType(cmbOC_Baudrate.SelectedIndex, Byte) : i += 1
                        datosIn(i) = CType(cmbOC_ResetOutput.SelectedIndex, Byte) : i += 1
                        datosIn(i) = 0 : i += 1
                        datosIn(i) = 0 : i += 1
                        datosIn(i) = 0 : i += 1
                        datosIn(i) = CType(nudOC_KeepAlive.Value * 10, Byte) : i += 1
                    Case ENUM_PUERTOS.EMA
                        datosIn(i) = CType(cmbEMA_TipoComm.SelectedIndex + 1, Byte) : i += 1
                        datosIn(i) = CType(cmbEMA_Baudrate.SelectedIndex, Byte) : i += 1
                        datosIn(i) = CType(cmbEMA_ResetOutput.SelectedIndex, Byte) : i += 1
                        datosIn(i) = CType(nudEMA_RetardoIni.Value, Byte) : i += 1
                        datosIn(i) = CType(nudEMA_SampleInterval.Value, Byte) : i += 1
                        datosIn(i) = CType(cmbEMA_WinDir.SelectedIndex, Byte) : i += 1
                        datosIn(i) = CType(nudEMA_TimeOut.Value, Byte) : i += 1
                End Select

                _trama = MontarTrama_EscrituraGeneral(1, 0,
                                                      datosIn,
                                                  CTE_POSINI_TRAMA_3)
                datosOut.Add(ArrayCopy(_trama))
            End If

            ' The last block is 78 bytes: 12 for external outputs, 20 for I/O, 15 for each analog
            ' input and 4 for power thresholds, with the name in the rest.
            ReDim datosIn(78 - 1)
            i = 0 'Contador bytes

            ''External input

            datosIn(i) = CType(cmbExtOut_State1.SelectedIndex, Byte) : i += 1
            ' Temperatures go out as tenths in two bytes, high then low: 25.3 gives 253, sent as 0
            ' and 253.
            datosIn(i) = CType(((nudExtOut_Temp1.Value * 10) \ 256), Byte) : i += 1
            datosIn(i) = CType((nudExtOut_Temp1.Value * 10) Mod 256, Byte) : i += 1

            datosIn(i) = CType(cmbExtOut_State2.SelectedIndex, Byte) : i += 1
            datosIn(i) = CType(((nudExtOut_Temp2.Value * 10) \ 256), Byte) : i += 1
            datosIn(i) = CType((nudExtOut_Temp2.Value * 10) Mod 256, Byte) : i += 1

            datosIn(i) = CType(cmbExtOut_State3.SelectedIndex, Byte) : i += 1
            datosIn(i) = CType(((nudExtOut_Temp3.Value * 10) \ 256), Byte) : i += 1
            datosIn(i) = CType((nudExtOut_Temp3.Value * 10) Mod 256, Byte) : i += 1

            datosIn(i) = CType(cmbExtOut_State4.SelectedIndex, Byte) : i += 1
            datosIn(i) = CType(((nudExtOut_Temp4.Value * 10) \ 256), Byte) : i += 1
            datosIn(i) = CType((nudExtOut_Temp4.Value * 10) Mod 256, Byte) : i += 1


            '       I/O ext
            datosIn(i) = CType(cmbExt_Func1.SelectedIndex, Byte) : i += 1
            datosIn(i) = CType(cmbExt_State1.SelectedIndex, Byte) : i += 1
            datosIn(i) = CType(((nudExt_Temp1.Value * 10) \ 256), Byte) : i += 1
            datosIn(i) = CType((nudExt_Temp1.Value * 10) Mod 256, Byte) : i += 1
            ' The minutes value goes out as a single byte, so it must stay within 0 to 255.
            datosIn(i) = CType(nudExt_Min1.Value, Byte) : i += 1

            datosIn(i) = CType(cmbExt_Func2.SelectedIndex, Byte) : i += 1
            datosIn(i) = CType(cmbExt_State2.SelectedIndex, Byte) : i += 1
            datosIn(i) = CType(((nudExt_Temp2.Value * 10) \ 256), Byte) : i += 1
            datosIn(i) = CType((nudExt_Temp2.Value * 10) Mod 256, Byte) : i += 1
            datosIn(i) = CType(nudExt_Min2.Value, Byte) : i += 1


            datosIn(i) = CType(cmbExt_Func3.SelectedIndex, Byte) : i += 1
            datosIn(i) = CType(cmbExt_State3.SelectedIndex, Byte) : i += 1
            datosIn(i) = CType(((nudExt_Temp3.Value * 10) \ 256), Byte) : i += 1
            datosIn(i) = CType((nudExt_Temp3.Value * 10) Mod 256, Byte) : i += 1
            datosIn(i) = CType(nudExt_Min3.Value, Byte) : i += 1

            datosIn(i) = CType(cmbExt_Func4.SelectedIndex, Byte) : i += 1
            datosIn(i) = CType(cmbExt_State4.SelectedIndex, Byte) : i += 1
            datosIn(i) = CType(((nudExt_Temp4.Value * 10) \ 256), Byte) : i += 1
            datosIn(i) = CType((nudExt_Temp4.Value * 10) Mod 256, Byte) : i += 1
            datosIn(i) = CType(nudExt_Min4.Value, Byte) : i += 1

            ' Voltages go out in hundredths, high byte then low: 12.5 gives 1250, sent as 4 and
            ' 226 (4*256 + 226 = 1250). VB precedence applies * before both \ and Mod.
            datosIn(i) = CType(nudAn1_vBatAl_ON.Value * 100 \ 256, Byte) : i += 1
            datosIn(i) = CType(nudAn1_vBatAl_ON.Value * 100 Mod 256, Byte) : i += 1
            datosIn(i) = CType(nudAn1_vBatAl_OFF.Value * 100 \ 256, Byte) : i += 1
            datosIn(i) = CType(nudAn1_vBatAl_OFF.Value * 100 Mod 256, Byte) : i += 1
            ' Factor A is scaled by 100, but only the first three of the four bytes from
            ' Uint32ToBytes are copied.
            bytesAux = Uint32ToBytes(CType(nudAn1_FactA.Value * 100, UInt32))
            If Not IsNothing(bytesAux) Then
                datosIn(i) = bytesAux(0) : i += 1
                datosIn(i) = bytesAux(1) : i += 1
                datosIn(i) = bytesAux(2) : i += 1
            Else : Return Nothing
            End If
            ' Factor B uses the same top-bit flag as the coordinates: 1.25 with sign index 1
            ' becomes 125 + 2^31 = 2147483773. IIf evaluates both branches before choosing, so the
            ' flagged branch's conversions run even when the sign index is 0.
            bytesAux = Uint32ToBytes(CType(IIf(cmbAn1_FactB_Signo.SelectedIndex = 1,
                                               CType(Math.Truncate(nudAn1_FactB.Value * 100), UInt32) + CLng(2 ^ 31),
                                               nudAn1_FactB.Value * 100), UInt32))
            If Not IsNothing(bytesAux) Then
                datosIn(i) = bytesAux(0) : i += 1
                datosIn(i) = bytesAux(1) : i += 1
                datosIn(i) = bytesAux(2) : i += 1
                datosIn(i) = bytesAux(3) : i += 1
            Else : Return Nothing
            End If


            datosIn(i) = CType(nudAn2_vBatAl_ON.Value * 100 \ 256, Byte) : i += 1
            datosIn(i) = CType(nudAn2_vBatAl_ON.Value * 100 Mod 256, Byte) : i += 1
            datosIn(i) = CType(nudAn2_vBatAl_OFF.Value * 100 \ 256, Byte) : i += 1
            datosIn(i) = CType(nudAn2_vBatAl_OFF.Value * 100 Mod 256, Byte) : i += 1
            bytesAux = Uint32ToBytes(CType(nudAn2_FactA.Value * 100, UInt32))
            If Not IsNothing(bytesAux) Then
                datosIn(i) = bytesAux(0) : i += 1
                datosIn(i) = bytesAux(1) : i += 1
                datosIn(i) = bytesAux(2) : i += 1
            Else : Return Nothing
            End If
            bytesAux = Uint32ToBytes(CType(IIf(cmbAn2_FactB_Signo.SelectedIndex = 1,
                                               CType(Math.Truncate(nudAn2_FactB.Value * 100), UInt32) + CLng(2 ^ 31),
                                               nudAn2_FactB.Value * 100), UInt32))
            If Not IsNothing(bytesAux) Then
                datosIn(i) = bytesAux(0) : i += 1
                datosIn(i) = bytesAux(1) : i += 1
                datosIn(i) = bytesAux(2) : i += 1
                datosIn(i) = bytesAux(3) : i += 1
            Else : Return Nothing
            End If

            ' Power battery thresholds use the same hundredths, high-then-low layout as the analog
            ' alarms.
            datosIn(i) = CType(nudPowerBatON.Value * 100 \ 256, Byte) : i += 1
            datosIn(i) = CType(nudPowerBatON.Value * 100 Mod 256, Byte) : i += 1
            datosIn(i) = CType(nudPowerBatOFF.Value * 100 \ 256, Byte) : i += 1
            datosIn(i) = CType(nudPowerBatOFF.Value * 100 Mod 256, Byte) : i += 1

            'Nombre de la boya
            Dim valorAux() As Byte
            ' Encoding.ASCII replaces non-ASCII characters with '?'. ReDim Preserve then fixes the
            ' name at txtName.MaxLength bytes, zero-padded or cut. The 62 bytes before the name
            ' leave 16 in the buffer, so a MaxLength above 16 runs past the end and ends in the
            ' Catch.
            valorAux = System.Text.ASCIIEncoding.ASCII.GetBytes(txtName.Text)
            ReDim Preserve valorAux(txtName.MaxLength - 1)
            If Not IsNothing(valorAux) Then
                For x As Integer = 0 To txtName.MaxLength - 1
                    datosIn(i) = valorAux(x) : i += 1
                Next
            Else
                MsgBox("MMB01 Name Error.", vbCritical)
                Return Nothing
            End If
            ' Unlike the other blocks, this one passes 1 as the second argument.
            _trama = MontarTrama_EscrituraGeneral(1, 1,
                                                  datosIn,
                                                  CTE_POSINI_TRAMA_4)

            datosOut.Add(ArrayCopy(_trama))
            ' The list order is first block, channel 2, channel 3, final block, with the channel
            ' frames present only when enabled.
            Return datosOut
        Catch ex As Exception
            MsgBox("Error collecting configuration data.", vbCritical)
            Return Nothing
        End Try
    End Function
#End Region
#Region "Cadena lectura"
    ''' <summary>
    ''' Checks if the answer has any error message
    ''' </summary>
    ''' <param name="RespuestaIn"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function ProcesadoComun_RespuestaValorada(ByVal RespuestaIn As String) As Boolean
        ' The checks run in order and stop at the first match, so a reply containing several
        ' markers shows only one message. Searching for "leep mode!" matches whatever the case of
        ' the first letter.
        On Error Resume Next
        If InStr(RespuestaIn, "leep mode!") > 0 Then
            MsgBox("Sleep mode!", vbInformation)
            Return False
        End If

        If InStr(RespuestaIn, "TimeOut") > 0 Then
            MsgBox("TimeOut", vbExclamation)
            Return False
        End If

        If InStr(RespuestaIn, "StopComunicacion") > 0 Then
            MsgBox("Communication cancelled by the user.", vbExclamation)
            Return False
        End If
        If InStr(RespuestaIn, "RecepcionEnMicroCortado") > 0 Then
            MsgBox("The shipping frame is too long or has arrived cut off.", vbExclamation)
            Return False
        End If
        If InStr(RespuestaIn, "COM_Ocupado") > 0 Then
            MsgBox("Check communication.", vbExclamation)
            Return False
        End If
        ' True only means none of the five markers was found; the reply is not otherwise inspected
        ' here.
        Return True
    End Function


    'Lectura de la configuración del dispositivo

    Public Function Procesar_Trama_Respuesta(ByVal TramaIn As Byte()) As Boolean
        Try
            If IsNothing(TramaIn) Then Return False
            ' Null characters are stripped only for this text check. The type, subtype and status
            ' bytes below are read from the original array, so their positions refer to the raw
            ' frame.
            Dim RespuestaValorada As String = System.Text.Encoding.ASCII.GetString(TramaIn).Replace(vbNullChar, "")
            Dim partes = Split(RespuestaValorada, mvarCabeceraTramaRespuesta)
            ' More than two parts means the header appears at least twice, so the buffer holds
            ' more than one reply. It is shown and rejected.
            If partes.Length > 2 Then MsgBox("Wrong frame: " & RespuestaValorada, vbInformation) : Return False
            Dim _tipoTelegrama As Byte = TramaIn(5)
            Dim _subTipoTelegrama As Byte = TramaIn(6)

            ' Byte 10 must be 1; any other value returns False without a message. A frame too
            ' short for these indexes throws, and the Catch shows the error and returns False.
            If TramaIn(10) <> &H1 Then
                Return False
            End If
            ' Only type 0 with subtype 0 or 1 updates the form, and the result is whatever
            ' Rellenar_Controles_Formulario returns. Every other frame that passed the checks
            ' returns True without changes.
            Select Case _tipoTelegrama
                Case 0 '0x0
                    Select Case _subTipoTelegrama
                        Case 0, 1
                            Return Rellenar_Controles_Formulario(TramaIn)
                        Case Else
                            Return True
                    End Select
                Case Else
                    Return True
            End Select

        Catch ex As Exception
            MsgBox(ex.Message, vbCritical)
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Results come back through the ByRef parameters. On an exception it shows the message and
    ''' returns False.
    ''' </summary>
    Private Function BytesToCoordGeograficas(ByVal datosIn As Byte(), ByVal posIni As Integer, ByRef grados As Integer, ByRef minutos As String, ByRef IndexDireccion As Integer)
        Try

            ' This reverses the point encoding. A value of 2^31 or more has the hemisphere flag, so
            ' IndexDireccion becomes 1, and it becomes 2^31 - v, zero or negative. Example:
            ' 2173498648 gives -26015000, /600000 = -43.3583, so 43 degrees, "21.5" minutes and
            ' index 1.
            Dim coordenada As Int64 = BytesToUint32(datosIn, posIni, 4)

            IndexDireccion = IIf(coordenada >= CLng(2 ^ 31), 1, 0)
            coordenada = IIf(coordenada >= CLng(2 ^ 31), CLng(2 ^ 31) - coordenada, coordenada)
            Dim gradosDecimales As Double
            ' 600000 is 60 minutes times 10000, the write scale, so this gives signed decimal
            ' degrees.
            gradosDecimales = coordenada / 600000
            ' Math.Truncate cuts toward zero, so a negative value keeps its sign in grados until
            ' the Abs below.
            grados = CInt(Math.Truncate(gradosDecimales))
            ' Minutes are taken from the fraction before grados loses its sign, then rounded to 4
            ' places, the resolution of the encoding. The Double is converted to String for
            ' minutos.
            minutos = Math.Abs(Math.Round(((gradosDecimales - grados) * 60), 4))
            grados = Math.Abs(grados)
        Catch ex As Exception
            MsgBox(ex.Message, vbCritical)
            Return False
        End Try
    End Function


#End Region

End Class
