Imports System.IO.Ports

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    Private Const mvarCabeceraTramaRespuesta As String = "#RSP"

    Private mvarModoUsuario As MODO_USUARIO
    Private mvarBalizaLeida As Boolean = False
    Private mvarUltimoDispSeleccionado_Canal_2 As Integer = 0
    Private mvarUltimoDispSeleccionado_Canal_3 As Integer = 0
    Private mvarSimboloDecimalBueno As String = "."
    Private mvarSimboloDecimalMalo As String = ","

    Private Delegate Sub Delegate_PermitirHabilitarConexion()

    Private Sub Detectar_Simbolo_Decimal()
        mvarSimboloDecimalBueno = Globalization.CultureInfo.CurrentCulture.NumberFormat.NumberDecimalSeparator
        mvarSimboloDecimalMalo = If(mvarSimboloDecimalBueno = ",", ".", ",")
    End Sub

    ''' <summary>
    ''' Comando 1 escribe toda la configuración; 0 la lee en dos peticiones (112 bytes en 0 y 78 en
    ''' 112). True solo cuando todas las tramas tienen respuesta válida.
    ''' </summary>
    Public Function Montar_y_EnviarTrama(ByVal Comando As Integer, ByVal Subcomando As Integer) As Boolean
        Try
            Dim t As List(Of Byte())
            If Comando = 1 Then
                t = MontarTramaEscrituraDispositivo()
            Else
                t = New List(Of Byte()) From {
                    MontarTrama_EscrituraGeneral(0, Subcomando, {CTE_POSINI_TRAMA_4 - CTE_POSINI_TRAMA_1}, CTE_POSINI_TRAMA_1),
                    MontarTrama_EscrituraGeneral(0, Subcomando, {78}, CTE_POSINI_TRAMA_4)}
            End If
            If IsNothing(t) OrElse t.Count = 0 Then MsgBox("An error has occurred during the phase prior to requesting information.", MsgBoxStyle.Exclamation) : Return False
            For Each tramaOut As Byte() In t
                Mi_Sleep(50)
                Dim strResp As String = ""
                Dim trama As Byte() = EnviarTrama_EsperarRespuesta(tramaOut, strResp)
                If Not ProcesadoComun_RespuestaValorada(strResp) OrElse Not Procesar_Trama_Respuesta(trama) Then Return False
            Next
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Revisión antes de guardar o escribir: la salida de reset del AIS y la de cada dispositivo en
    ''' uso no pueden coincidir con otra (Verificar_Salidas_Validas muestra el mensaje).
    ''' </summary>
    Private Function RevisionPreviaDeDatos() As Boolean
        If Not Verificar_Salidas_Validas(cmbAIS_ResetOutput, "AIS") Then Return False
        If pnlEB.Tag > 0 AndAlso Not Verificar_Salidas_Validas(cmbEB_ResetOutput, "Base Station") Then Return False
        If pnlOC.Tag > 0 AndAlso Not Verificar_Salidas_Validas(cmbOC_ResetOutput, "Oceancom") Then Return False
        If pnlEMA.Tag > 0 AndAlso Not Verificar_Salidas_Validas(cmbEMA_ResetOutput, "EMA") Then Return False
        Return True
    End Function

    ''' <summary>Quita lo que el nombre ASCII no admite (fuera del ASCII imprimible) sin mover el cursor.</summary>
    Private Sub ImpedirCaracteresRaros(ByVal txt As TextBox)
        Dim limpio As New String(txt.Text.Where(Function(c) c >= " "c AndAlso c <= "~"c).ToArray())
        If limpio = txt.Text Then Return
        Dim posicion As Integer = Math.Max(0, txt.SelectionStart - (txt.Text.Length - limpio.Length))
        txt.Text = limpio
        txt.SelectionStart = posicion
    End Sub

    'Los bytes del puerto serie van al mismo búfer que los de TCP.
    Private Sub comActivo_DataReceived(sender As Object, e As SerialDataReceivedEventArgs) Handles comActivo.DataReceived
        Try
            Dim datos(comActivo.BytesToRead - 1) As Byte
            comActivo.Read(datos, 0, datos.Length)
            ClienteIP_DatosRecibidos(datos)
        Catch ex As Exception
        End Try
    End Sub

End Class
