' Saves the form's configuration as a text file of key/value lines at a location the user picks.
' The click handler first calls RevisionPreviaDeDatos and stops if it returns False. It then
' builds one string in which each line holds a control's Name, the separator "@#@" and the
' control's current value: Text for text boxes, SelectedIndex for combo boxes, Checked for check
' boxes and Value for numeric up-downs. The string goes to disk through a SaveFileDialog, and any
' exception raised along the way only produces an error message box.
Imports System.IO
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    Private Sub btnEscribirFichero_Click(sender As Object, e As EventArgs) Handles btnEscribirFichero.Click
        Try
            ' Validation runs before the string is built, so when it fails no dialog opens and no
            ' file is touched.
            If Not RevisionPreviaDeDatos() Then Return
            Dim Cadena As String = ""

            ' Keys come from each control's Name property, not its caption, so renaming a control
            ' in the designer changes its key in every file saved afterwards. The text is written
            ' as typed, so a value containing "@#@" or a line break puts extra separators or extra
            ' lines into the file.
            Cadena = Cadena & txtName.Name & "@#@" & txtName.Text & vbCrLf

            ' Combo boxes store the position of the selection rather than the item shown.
            ' Reordering a list's items therefore changes what an index in an older file means,
            ' and an empty selection is written as "-1".
            Cadena = Cadena & cmbCanal2.Name & "@#@" & cmbCanal2.SelectedIndex & vbCrLf
            Cadena = Cadena & cmbCanal3.Name & "@#@" & cmbCanal3.SelectedIndex & vbCrLf

            Cadena = Cadena & cmbAIS_TipoComm.Name & "@#@" & cmbAIS_TipoComm.SelectedIndex & vbCrLf
            Cadena = Cadena & cmbAIS_Baudrate.Name & "@#@" & cmbAIS_Baudrate.SelectedIndex & vbCrLf
            Cadena = Cadena & cmbAIS_ResetOutput.Name & "@#@" & cmbAIS_ResetOutput.SelectedIndex & vbCrLf
            ' Concatenating a Boolean uses VB's string conversion, so the value is written as
            ' "True" or "False".
            Cadena = Cadena & chkAIS_Msg21.Name & "@#@" & chkAIS_Msg21.Checked & vbCrLf
            Cadena = Cadena & cmbAIS_Light.Name & "@#@" & cmbAIS_Light.SelectedIndex & vbCrLf
            Cadena = Cadena & cmbAIS_ErrorLight.Name & "@#@" & cmbAIS_ErrorLight.SelectedIndex & vbCrLf
            Cadena = Cadena & chkAIS_Msg12.Name & "@#@" & chkAIS_Msg12.Checked & vbCrLf

            ' Value is a Decimal, and concatenation converts it with the current culture, so 12.5
            ' may be written as "12,5" on a system that uses a decimal comma.
            Cadena = Cadena & nudLatA_grados.Name & "@#@" & nudLatA_grados.Value & vbCrLf
            Cadena = Cadena & nudLonA_grados.Name & "@#@" & nudLonA_grados.Value & vbCrLf
            Cadena = Cadena & nudLatA_min.Name & "@#@" & nudLatA_min.Value & vbCrLf
            Cadena = Cadena & nudLonA_min.Name & "@#@" & nudLonA_min.Value & vbCrLf
            Cadena = Cadena & nudLatB_grados.Name & "@#@" & nudLatB_grados.Value & vbCrLf
            Cadena = Cadena & nudLonB_grados.Name & "@#@" & nudLonB_grados.Value & vbCrLf
            Cadena = Cadena & nudLatB_min.Name & "@#@" & nudLatB_min.Value & vbCrLf
            Cadena = Cadena & nudLonB_min.Name & "@#@" & nudLonB_min.Value & vbCrLf
            Cadena = Cadena & cmbLatA.Name & "@#@" & cmbLatA.SelectedIndex & vbCrLf
            Cadena = Cadena & cmbLonA.Name & "@#@" & cmbLonA.SelectedIndex & vbCrLf
            Cadena = Cadena & cmbLatB.Name & "@#@" & cmbLatB.SelectedIndex & vbCrLf
            Cadena = Cadena & cmbLonB.Name & "@#@" & cmbLonB.SelectedIndex & vbCrLf

            ' A multiline message would be split across several lines of the file, and only its
            ' first line would sit after the key.
            Cadena = Cadena & txtAIS_Mensaje.Name & "@#@" & txtAIS_Mensaje.Text & vbCrLf


            Cadena = Cadena & cmbOC_TipoComm.Name & "@#@" & cmbOC_TipoComm.SelectedIndex & vbCrLf
            Cadena = Cadena & cmbOC_Baudrate.Name & "@#@" & cmbOC_Baudrate.SelectedIndex & vbCrLf
            Cadena = Cadena & cmbOC_ResetOutput.Name & "@#@" & cmbOC_ResetOutput.SelectedIndex & vbCrLf
            Cadena = Cadena & nudOC_KeepAlive.Name & "@#@" & nudOC_KeepAlive.Value & vbCrLf

            Cadena = Cadena & cmbEB_TipoComm.Name & "@#@" & cmbEB_TipoComm.SelectedIndex & vbCrLf
            Cadena = Cadena & cmbEB_Baudrate.Name & "@#@" & cmbEB_Baudrate.SelectedIndex & vbCrLf
            Cadena = Cadena & cmbEB_ResetOutput.Name & "@#@" & cmbEB_ResetOutput.SelectedIndex & vbCrLf
            Cadena = Cadena & nudEB_KeepAlive.Name & "@#@" & nudEB_KeepAlive.Value & vbCrLf

            Cadena = Cadena & cmbEMA_TipoComm.Name & "@#@" & cmbEMA_TipoComm.SelectedIndex & vbCrLf
            Cadena = Cadena & cmbEMA_Baudrate.Name & "@#@" & cmbEMA_Baudrate.SelectedIndex & vbCrLf
            Cadena = Cadena & cmbEMA_ResetOutput.Name & "@#@" & cmbEMA_ResetOutput.SelectedIndex & vbCrLf
            Cadena = Cadena & nudEMA_RetardoIni.Name & "@#@" & nudEMA_RetardoIni.Value & vbCrLf
            Cadena = Cadena & nudEMA_SampleInterval.Name & "@#@" & nudEMA_SampleInterval.Value & vbCrLf
            Cadena = Cadena & cmbEMA_WinDir.Name & "@#@" & cmbEMA_WinDir.SelectedIndex & vbCrLf
            Cadena = Cadena & nudEMA_TimeOut.Name & "@#@" & nudEMA_TimeOut.Value & vbCrLf

            Cadena = Cadena & cmbExtOut_State1.Name & "@#@" & cmbExtOut_State1.SelectedIndex & vbCrLf
            Cadena = Cadena & nudExtOut_Temp1.Name & "@#@" & nudExtOut_Temp1.Value & vbCrLf

            Cadena = Cadena & cmbExtOut_State2.Name & "@#@" & cmbExtOut_State2.SelectedIndex & vbCrLf
            Cadena = Cadena & nudExtOut_Temp2.Name & "@#@" & nudExtOut_Temp2.Value & vbCrLf

            Cadena = Cadena & cmbExtOut_State3.Name & "@#@" & cmbExtOut_State3.SelectedIndex & vbCrLf
            Cadena = Cadena & nudExtOut_Temp3.Name & "@#@" & nudExtOut_Temp3.Value & vbCrLf

            Cadena = Cadena & cmbExtOut_State4.Name & "@#@" & cmbExtOut_State4.SelectedIndex & vbCrLf
            Cadena = Cadena & nudExtOut_Temp4.Name & "@#@" & nudExtOut_Temp4.Value & vbCrLf


            Cadena = Cadena & cmbExt_Func1.Name & "@#@" & cmbExt_Func1.SelectedIndex & vbCrLf
            Cadena = Cadena & cmbExt_State1.Name & "@#@" & cmbExt_State1.SelectedIndex & vbCrLf
            Cadena = Cadena & nudExt_Temp1.Name & "@#@" & nudExt_Temp1.Value & vbCrLf

            Cadena = Cadena & cmbExt_Func2.Name & "@#@" & cmbExt_Func2.SelectedIndex & vbCrLf
            Cadena = Cadena & cmbExt_State2.Name & "@#@" & cmbExt_State2.SelectedIndex & vbCrLf
            Cadena = Cadena & nudExt_Temp2.Name & "@#@" & nudExt_Temp2.Value & vbCrLf

            Cadena = Cadena & cmbExt_Func3.Name & "@#@" & cmbExt_Func3.SelectedIndex & vbCrLf
            Cadena = Cadena & cmbExt_State3.Name & "@#@" & cmbExt_State3.SelectedIndex & vbCrLf
            Cadena = Cadena & nudExt_Temp3.Name & "@#@" & nudExt_Temp3.Value & vbCrLf

            Cadena = Cadena & cmbExt_Func4.Name & "@#@" & cmbExt_Func4.SelectedIndex & vbCrLf
            Cadena = Cadena & cmbExt_State4.Name & "@#@" & cmbExt_State4.SelectedIndex & vbCrLf
            Cadena = Cadena & nudExt_Temp4.Name & "@#@" & nudExt_Temp4.Value & vbCrLf

            Cadena = Cadena & nudExt_Min1.Name & "@#@" & nudExt_Min1.Value & vbCrLf
            Cadena = Cadena & nudExt_Min2.Name & "@#@" & nudExt_Min2.Value & vbCrLf
            Cadena = Cadena & nudExt_Min3.Name & "@#@" & nudExt_Min3.Value & vbCrLf
            Cadena = Cadena & nudExt_Min4.Name & "@#@" & nudExt_Min4.Value & vbCrLf


            ' Battery alarm and analog factor keys are written only in TELSAREX mode, the mode in
            ' which the file load reads them back.
            If mvarModoUsuario = MODO_USUARIO.TELSAREX Then
                ' In any other mode these keys are left out of the file altogether, not written
                ' with empty values.
                Cadena = Cadena & nudAn1_vBatAl_ON.Name & "@#@" & nudAn1_vBatAl_ON.Value & vbCrLf
                Cadena = Cadena & nudAn1_vBatAl_OFF.Name & "@#@" & nudAn1_vBatAl_OFF.Value & vbCrLf
                Cadena = Cadena & nudAn1_FactA.Name & "@#@" & nudAn1_FactA.Value & vbCrLf
                Cadena = Cadena & cmbAn1_FactB_Signo.Name & "@#@" & cmbAn1_FactB_Signo.SelectedIndex & vbCrLf
                Cadena = Cadena & nudAn1_FactB.Name & "@#@" & nudAn1_FactB.Value & vbCrLf

                Cadena = Cadena & nudAn2_vBatAl_ON.Name & "@#@" & nudAn2_vBatAl_ON.Value & vbCrLf
                Cadena = Cadena & nudAn2_vBatAl_OFF.Name & "@#@" & nudAn2_vBatAl_OFF.Value & vbCrLf
                Cadena = Cadena & nudAn2_FactA.Name & "@#@" & nudAn2_FactA.Value & vbCrLf
                Cadena = Cadena & cmbAn2_FactB_Signo.Name & "@#@" & cmbAn2_FactB_Signo.SelectedIndex & vbCrLf
                Cadena = Cadena & nudAn2_FactB.Name & "@#@" & nudAn2_FactB.Value & vbCrLf

                Cadena = Cadena & nudPowerBatON.Name & "@#@" & nudPowerBatON.Value & vbCrLf
                Cadena = Cadena & nudPowerBatOFF.Name & "@#@" & nudPowerBatOFF.Value & vbCrLf
            End If

            'Guarda el fichero:
            Dim fScfg As New SaveFileDialog
            ' The .stc entry comes first, so it is the filter selected when the dialog opens. The
            ' second entry lets the user choose any other extension.
            fScfg.Filter = "Conf file (*.stc)|*.stc|All files (*.*)|*.*"
            ' Puts the process's current directory back after the dialog closes, so relative paths
            ' used elsewhere do not end up pointing at the folder the user browsed to.
            fScfg.RestoreDirectory = True
            ' If the dialog is cancelled, nothing is written and no message is shown.
            If fScfg.ShowDialog() = Windows.Forms.DialogResult.OK Then
                ' This StreamWriter constructor creates the file or overwrites an existing one.
                ' Using closes it even if the write throws.
                Using objWriter As New System.IO.StreamWriter(fScfg.FileName)
                    ' The string already ends with vbCrLf, so WriteLine adds one more line break
                    ' and the file ends with an empty line.
                    objWriter.WriteLine(Cadena)
                End Using
                ' A failed create or write throws and is handled by the Catch below. This check
                ' therefore only runs after a write that completed without an exception.
                If File.Exists(fScfg.FileName) Then
                    MsgBox("Process done correctly.", MsgBoxStyle.Information)
                Else
                    MsgBox("An error has occurred.", MsgBoxStyle.Exclamation)
                End If
            End If

        Catch ex As Exception
            ' Errors are reported to the user and not rethrown, so callers never see a failure. A
            ' file may already have been created by the time the error is shown.
            MsgBox(ex.Message, MsgBoxStyle.Critical)
        End Try
    End Sub

End Class
