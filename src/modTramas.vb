''' <summary>
''' Constantes de la aplicación y funciones de las tramas con la baliza: montaje, CRC16, conversión
''' de números y del texto AIS de 6 bits (ver shared/PROTOCOL.md).
''' </summary>
Public Module modTramas

    Public Const CTE_VERSION As String = "1.0.0"

    Public ReadOnly COLOR_AZUL_TELSAREX As Color = Color.FromArgb(0, 51, 102)
    Public ReadOnly COLOR_AZUL_TELSAREX_CLARO As Color = Color.FromArgb(190, 215, 240)
    Public ReadOnly COLOR_TELSAREX_NARANJA As Color = Color.FromArgb(245, 130, 32)

    'El usuario sin modo es 0, por eso ningún modo vale 0.
    Public Enum MODO_USUARIO
        TELSAREX = 1
        MSM = 2
    End Enum

    'Dispositivo de los canales 2 y 3, en el orden de cmbCanal2 y cmbCanal3.
    Public Enum ENUM_PUERTOS
        Deshabilitado = 0
        BaseStation = 1
        Oceancom = 2
        EMA = 3
    End Enum

    Public Enum SUBCOMANDO_LECTURA
        CONFIGURACION = 0
    End Enum

    'Posiciones de memoria de los bloques de la configuración.
    Public Const CTE_POSINI_TRAMA_1 As Integer = 0
    Public Const CTE_POSINI_TRAMA_2 As Integer = 88
    Public Const CTE_POSINI_TRAMA_3 As Integer = 100
    Public Const CTE_POSINI_TRAMA_4 As Integer = 112

    Private Const CTE_CABECERA_PETICION As String = "#REQ"

    ''' <summary>
    ''' Trama de petición: cabecera, longitud total, comando, subcomando, posición de 24 bits (byte
    ''' alto primero), un 0, los datos y el CRC16.
    ''' </summary>
    Public Function MontarTrama_EscrituraGeneral(ByVal Comando As Byte, ByVal Subcomando As Byte, ByVal datos As Byte(), ByVal posIni As Integer) As Byte()
        Dim trama(11 + datos.Length + 2 - 1) As Byte
        Text.Encoding.ASCII.GetBytes(CTE_CABECERA_PETICION).CopyTo(trama, 0)
        trama(4) = CByte(trama.Length)
        trama(5) = Comando
        trama(6) = Subcomando
        trama(7) = CByte((posIni >> 16) And &HFF)
        trama(8) = CByte((posIni >> 8) And &HFF)
        trama(9) = CByte(posIni And &HFF)
        datos.CopyTo(trama, 11)
        Dim crc As UShort = CalcularCRC16(trama, trama.Length - 2)
        trama(trama.Length - 2) = CByte(crc >> 8)
        trama(trama.Length - 1) = CByte(crc And &HFF)
        Return trama
    End Function

    ''' <summary>CRC-16/CCITT-FALSE de los primeros longitud bytes.</summary>
    Private Function CalcularCRC16(ByVal datos As Byte(), ByVal longitud As Integer) As UShort
        Dim crc As Integer = &HFFFF
        For i As Integer = 0 To longitud - 1
            crc = crc Xor (CInt(datos(i)) << 8)
            For b As Integer = 1 To 8
                crc = If((crc And &H8000) <> 0, (crc << 1) Xor &H1021, crc << 1) And &HFFFF
            Next
        Next
        Return CUShort(crc)
    End Function

    ''' <summary>Los dos últimos bytes de la trama son el CRC16 del resto, byte alto primero.</summary>
    Public Function VerificarCRC16(ByVal trama As Byte()) As Boolean
        If trama.Length < 3 Then Return False
        Dim crc As UShort = CalcularCRC16(trama, trama.Length - 2)
        Return trama(trama.Length - 2) = (crc >> 8) AndAlso trama(trama.Length - 1) = (crc And &HFF)
    End Function

    ''' <summary>Cuatro bytes, el menos significativo primero; Nothing fuera de 0 .. 4294967295.</summary>
    Public Function Uint32ToBytes(ByVal Valor As Int64) As Byte()
        If Valor < 0 Or Valor > UInt32.MaxValue Then Return Nothing
        Return {CByte(Valor And &HFF), CByte((Valor >> 8) And &HFF), CByte((Valor >> 16) And &HFF), CByte((Valor >> 24) And &HFF)}
    End Function

    ''' <summary>Valor de numBytes bytes desde pos, el menos significativo primero.</summary>
    Public Function BytesToUint32(ByVal datos As Byte(), ByVal pos As Integer, ByVal numBytes As Integer) As Int64
        Dim valor As Int64 = 0
        For i As Integer = numBytes - 1 To 0 Step -1
            valor = (valor << 8) Or datos(pos + i)
        Next
        Return valor
    End Function

    ''' <summary>Texto ASCII de numBytes bytes desde pos, hasta el primer cero.</summary>
    Public Function BytesToString(ByVal datos As Byte(), ByVal pos As Integer, ByVal numBytes As Integer) As String
        Dim texto As String = Text.Encoding.ASCII.GetString(datos, pos, Math.Min(numBytes, datos.Length - pos))
        Dim fin As Integer = texto.IndexOf(vbNullChar)
        Return If(fin < 0, texto, texto.Substring(0, fin))
    End Function

    Public Function ArrayCopy(ByVal datos As Byte()) As Byte()
        Return CType(datos.Clone(), Byte())
    End Function

#Region "Texto AIS de 6 bits"

    'Carácter de cada valor de 6 bits (ITU-R M.1371): 0-31 "@A-Z[\]^_", 32-63 del espacio a "?".
    Public lstSixBitToAsc As New List(Of Char)

    Public Sub Cargar_Tabla_lstSixBitToAsc()
        lstSixBitToAsc.Clear()
        For i As Integer = 0 To 63
            lstSixBitToAsc.Add(ChrW(If(i < 32, i + 64, i)))
        Next
    End Sub

    ''' <summary>Bits ("0"/"1") del texto en mayúsculas; un carácter fuera de la tabla va como espacio.</summary>
    Public Function TextoToBits6(ByVal texto As String) As String
        Dim bits As New Text.StringBuilder
        For Each c As Char In texto.ToUpperInvariant()
            Dim valor As Integer = lstSixBitToAsc.IndexOf(c)
            If valor < 0 Then valor = lstSixBitToAsc.IndexOf(" "c)
            bits.Append(Convert.ToString(valor, 2).PadLeft(6, "0"c))
        Next
        Return bits.ToString()
    End Function

    ''' <summary>Empaqueta los bits, el más significativo primero; el último byte se rellena con ceros.</summary>
    Public Function BitsToBytes(ByVal bits As String) As Byte()
        bits = bits.PadRight(((bits.Length + 7) \ 8) * 8, "0"c)
        Dim bytes(bits.Length \ 8 - 1) As Byte
        For i As Integer = 0 To bytes.Length - 1
            bytes(i) = Convert.ToByte(bits.Substring(i * 8, 8), 2)
        Next
        Return bytes
    End Function

    Public Function BytesToBits(ByVal bytes As Byte()) As String
        Dim bits As New Text.StringBuilder
        For Each b As Byte In bytes
            bits.Append(Convert.ToString(b, 2).PadLeft(8, "0"c))
        Next
        Return bits.ToString()
    End Function

    ''' <summary>Texto de los caracteres de 6 bits desde el bit inicio; longitud -1 llega al final.</summary>
    Public Function Bits6ToText(ByVal bits As String, ByVal inicio As Integer, ByVal longitud As Integer) As String
        If longitud < 0 Then longitud = bits.Length - inicio
        Dim texto As New Text.StringBuilder
        For i As Integer = inicio To inicio + longitud - 6 Step 6
            texto.Append(lstSixBitToAsc(Convert.ToInt32(bits.Substring(i, 6), 2)))
        Next
        Return texto.ToString()
    End Function

#End Region

End Module
