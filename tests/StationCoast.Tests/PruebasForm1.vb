<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Una prueba corta por tarea del programa, a través de Form1 tal como se crea y se muestra, y
''' después las reglas de las que dependen.
''' </summary>
Public Class PruebasForm1

    ''' <summary>
    ''' Shorthand over Ctl, which searches nested containers too and throws IndexOutOfRangeException
    ''' when no control has the name, so a renamed control fails the test at this lookup.
    ''' </summary>
    Private Shared Function Nud(f As Form, nombre As String) As NumericUpDown
        Return Ctl(Of NumericUpDown)(f, nombre)
    End Function

    Private Shared Function Cmb(f As Form, nombre As String) As ComboBox
        Return Ctl(Of ComboBox)(f, nombre)
    End Function

    Private Shared Function Btn(f As Form, nombre As String) As Button
        Return Ctl(Of Button)(f, nombre)
    End Function

    ''' <summary>
    ''' Reads four bytes at pos as an unsigned little-endian value. The L suffixes make the sum
    ''' Long, so a top byte of 255 cannot overflow Integer. For example, bytes &amp;H40 &amp;HC0
    ''' &amp;H65 &amp;H03 give 64 + 49152 + 6619136 + 50331648 = 57000000.
    ''' </summary>
    Private Shared Function Valor32(m As Byte(), pos As Integer) As Long
        Return m(pos) + m(pos + 1) * 256L + m(pos + 2) * 65536L + m(pos + 3) * 16777216L
    End Function

    <Fact>
    Public Sub Arranque_LlenaPuertosCombosYVersion()
        EnHiloUI(Sub()
                     Using d As New Dialogos(), f As Form1 = AbrirFormulario()
                         Dim puertos As ComboBox = Cmb(f, "cmbListaPuertos")
                         ' The IP entry is expected after every serial port name, as the last item
                         ' of the port list.
                         Assert.Equal("IP", puertos.Items(puertos.Items.Count - 1))
                         Assert.Equal(5, Cmb(f, "cmbAIS_ResetOutput").Items.Count)
                         Assert.Equal(7, Cmb(f, "cmbAIS_Light").Items.Count)
                         Assert.Equal("RS485 Slave", Cmb(f, "cmbEMA_TipoComm").Items(3))
                         Assert.Equal(0, Cmb(f, "cmbCanal2").SelectedIndex)
                         Assert.Equal("Version " & CTE_VERSION, Ctl(Of Label)(f, "lblVersion").Text)
                         'La página Analog es solo del modo TELSAREX.
                         Assert.False(Btn(f, "btnAnalog").Visible)
                         Assert.Empty(d.Textos)
                     End Using
                 End Sub)
    End Sub

    <Fact>
    Public Sub BotonesDePagina_SeleccionanSuPagina()
        EnHiloUI(Sub()
                     ' Only the TELSAREX mode makes the Analog button visible, so this test needs
                     ' it to reach the third page.
                     Using f As Form1 = AbrirFormulario(MODO_USUARIO.TELSAREX)
                         Dim tab As TabControl = Ctl(Of TabControl)(f, "TabControl1")
                         Assert.True(Btn(f, "btnAnalog").Visible)
                         Btn(f, "btnExternals").PerformClick()
                         Assert.Equal(1, tab.SelectedIndex)
                         Btn(f, "btnAnalog").PerformClick()
                         Assert.Equal(2, tab.SelectedIndex)
                         Btn(f, "btnGeneral").PerformClick()
                         Assert.Equal(0, tab.SelectedIndex)
                     End Using
                 End Sub)
    End Sub

    <Fact>
    Public Sub Canales_MuestranYApilanPanelesYRechazanDuplicado()
        ' Setting a channel index raises any message box modally on this same thread. The Dialogos
        ' timer ticks inside that modal loop, so each assignment returns only after the box has
        ' been answered and recorded.
        EnHiloUI(Sub()
                     Using d As New Dialogos(), f As Form1 = AbrirFormulario()
                         ' Index 1 is the base station device and index 3 the EMA device, judging
                         ' by the panels expected visible below.
                         Cmb(f, "cmbCanal2").SelectedIndex = 1
                         Cmb(f, "cmbCanal3").SelectedIndex = 3
                         Dim eb As Panel = Ctl(Of Panel)(f, "pnlEB"), ema As Panel = Ctl(Of Panel)(f, "pnlEMA")
                         Assert.True(eb.Visible AndAlso ema.Visible)
                         ' Panels of chosen devices are stacked from (10, 170), and each one
                         ' starts where the panel above it ends.
                         Assert.Equal(New Point(10, 170), eb.Location)
                         Assert.Equal(New Point(10, 170 + eb.Height), ema.Location)
                         Assert.Equal("Channel 3", Ctl(Of Label)(f, "lblEMA_Channel").Text)
                         ' Index 1 is already taken by channel 2, so this choice is refused with a
                         ' message and channel 3 returns to its previous index 3.
                         Cmb(f, "cmbCanal3").SelectedIndex = 1
                         Assert.Equal({"Device already selected."}, d.Textos)
                         Assert.Equal(3, Cmb(f, "cmbCanal3").SelectedIndex)
                     End Using
                 End Sub)
    End Sub

    <Fact>
    Public Sub EnlaceIP_AvisaAbreGuardaYVeElCierre()
        EnHiloUI(Sub()
                     Using b As New Baliza(), f As Form1 = AbrirFormulario()
                         Dim boton As Button = Btn(f, "btnIPConectar"), aviso As Label = Ctl(Of Label)(f, "lblWarning")
                         Cmb(f, "cmbListaPuertos").SelectedItem = "IP"
                         ' An octet above 255 fails address validation before any connection
                         ' attempt.
                         Ctl(Of TextBox)(f, "txtIP").Text = "300.1.2.3"
                         boton.PerformClick()
                         Assert.Equal("Wrong IP address.", aviso.Text)
                         Ctl(Of TextBox)(f, "txtIP").Text = "127.0.0.1"
                         ' PuertoLibre has just released this port, so nothing listens on it and
                         ' the connection attempt fails with a warning while the button stays
                         ' OPEN.
                         Nud(f, "nudPuertoClienteIP").Value = PuertoLibre()
                         boton.PerformClick()
                         Assert.StartsWith("Warning: ", aviso.Text)
                         Assert.Equal("OPEN", boton.Text)
                         ConectarIP(f, b.Puerto)
                         ' A successful connection stores the address and port as one "host:port"
                         ' setting and IP as the chosen link.
                         Assert.Equal("127.0.0.1:" & b.Puerto, Ajuste("CadenaConexionTCP"))
                         Assert.Equal("IP", Ajuste("PuertoConexion"))
                         ' Killing the beacon process closes the socket from the server side.
                         ' Esperar pumps messages for up to 10 s until the form reacts and does
                         ' not fail on its own, so the asserts that follow decide the outcome.
                         b.Parar()
                         Esperar(Function() boton.Text = "OPEN")
                         Assert.Equal("Warning: Connection terminated by the server.", aviso.Text)
                         Assert.True(Ctl(Of Panel)(f, "pnlWarning").Visible)
                     End Using
                 End Sub)
    End Sub

    'Rellena los campos que la escritura y la lectura comprueban.
    Private Shared Sub RellenarConfiguracion(f As Form1, mensaje As String, Optional canalEMA As String = "cmbCanal2")
        ' The EMA device goes on the chosen channel combo at index 3. The other fields get values
        ' whose stored bytes Escritura_GuardaLosCamposEnLaBaliza checks one by one.
        Cmb(f, canalEMA).SelectedIndex = 3
        Cmb(f, "cmbEMA_TipoComm").SelectedIndex = 1
        Cmb(f, "cmbEMA_Baudrate").SelectedIndex = 3
        Cmb(f, "cmbEMA_ResetOutput").SelectedIndex = 2
        Cmb(f, "cmbEMA_WinDir").SelectedIndex = 1
        Nud(f, "nudEMA_RetardoIni").Value = 7
        Nud(f, "nudEMA_TimeOut").Value = 20
        Nud(f, "nudEMA_SampleInterval").Value = 15
        Cmb(f, "cmbAIS_TipoComm").SelectedIndex = 0
        Cmb(f, "cmbAIS_Baudrate").SelectedIndex = 5
        Cmb(f, "cmbAIS_ResetOutput").SelectedIndex = 1
        Ctl(Of CheckBox)(f, "chkAIS_Msg21").Checked = True
        Cmb(f, "cmbAIS_Light").SelectedIndex = 5
        Cmb(f, "cmbAIS_ErrorLight").SelectedIndex = 6
        ' These coordinates become 43° 21.5' and 8° 24.1234', stored in ten-thousandths of a
        ' minute, as traced in the memory asserts.
        Nud(f, "nudLatA_grados").Value = 43
        Nud(f, "nudLatA_min").Value = 21.5D
        Cmb(f, "cmbLatA").SelectedIndex = 1
        Nud(f, "nudLonA_grados").Value = 8
        Nud(f, "nudLonA_min").Value = 24.1234D
        Cmb(f, "cmbLonA").SelectedIndex = 1
        Ctl(Of TextBox)(f, "txtAIS_Mensaje").Text = mensaje
        ' A factor of 1.25 with sign index 1 is expected back as 125 with the top bit set.
        Nud(f, "nudAn1_FactB").Value = 1.25D
        Cmb(f, "cmbAn1_FactB_Signo").SelectedIndex = 1
        Ctl(Of TextBox)(f, "txtName").Text = "BUOY 1"
    End Sub

    <Fact>
    Public Sub Escritura_GuardaLosCamposEnLaBaliza()
        EnHiloUI(Sub()
                     Using b As New Baliza(), f As Form1 = AbrirFormulario()
                         ConectarIP(f, b.Puerto)
                         'El usuario sin modo lee la baliza antes de escribirla.
                         Using d As New Dialogos()
                             ' With no user mode, writing is refused until a read has been done;
                             ' the empty Dialogos presses the first button of that box.
                             Btn(f, "btnEscribirDispositivo").PerformClick()
                             Assert.Equal({"You must read the beacon before editing."}, d.Textos)
                             Btn(f, "btnLeerDispositivo").PerformClick()
                         End Using
                         'La lectura de una baliza vacía deja los campos sin elegir.
                         Cmb(f, "cmbCanal3").SelectedIndex = 0
                         RellenarConfiguracion(f, "HELLO WORLD")
                         Using d As New Dialogos("Yes")
                             Btn(f, "btnEscribirDispositivo").PerformClick()
                             Assert.Equal({"All the configuration will be written to the device. Continue?", "Configuration updated and saved correctly."}, d.Textos)
                         End Using
                         ' Closing the link first is needed because LeerMemoria opens its own
                         ' connection to the same beacon.
                         Btn(f, "btnIPConectar").PerformClick()
                         Dim m As Byte() = b.LeerMemoria()
                         ' Bytes 0 and 1 hold the channel 2 and 3 indices (3 and 0). Bytes 3 to 7
                         ' hold the AIS baud rate, reset output, message 21 flag, light and error
                         ' light set in RellenarConfiguracion.
                         Assert.Equal({3, 0, 1, 5, 1, 1, 5, 6}, m.Take(8).Select(Function(x) CInt(x)))
                         ' 43° 21.5' is 2601.5 minutes, which is 26015000 in ten-thousandths.
                         ' Index 1 of the hemisphere combo adds 2^31.
                         Assert.Equal(26015000L + 2147483648L, Valor32(m, 9))
                         ' 8° 24.1234' is 504.1234 minutes, which is 5041234, and again 2^31 for
                         ' hemisphere index 1.
                         Assert.Equal(5041234L + 2147483648L, Valor32(m, 13))
                         'H, E, L, L en caracteres de 6 bits: 001000 000101 001100 001100
                         Assert.Equal({&H20, &H53, &HC}, m.Skip(25).Take(3).Select(Function(x) CInt(x)))
                         ' The EMA block from byte 88 carries the initial delay 7, sample interval
                         ' 15 and timeout 20 next to the EMA combo selections.
                         Assert.Equal({2, 3, 2, 7, 15, 1, 20}, m.Skip(88).Take(7).Select(Function(x) CInt(x)))
                         Assert.Equal(125L + 2147483648L, Valor32(m, 151))
                         ' The name is stored as ASCII from byte 170, and the zero at byte 176
                         ' ends the six characters of "BUOY 1".
                         Assert.Equal("BUOY 1", Text.Encoding.ASCII.GetString(m, 170, 6))
                         Assert.Equal(0, m(176))
                     End Using
                 End Sub)
    End Sub

    <Fact>
    Public Sub Lectura_DevuelveLoEscritoYAvisaDeBalizaVacia()
        ' Letters, space and digits only, all written through the 6-bit message encoding, so the
        ' read-back must match the full string.
        Dim mensaje As String = "ABCDEFGHIJKLMNOPQRSTUVWXYZ 0123456789 ABCDEFGHIJKLMNOPQRSTUVWXYZ"
        EnHiloUI(Sub()
                     ' Two beacons are used. The second keeps its empty memory for the final check
                     ' that an unrecorded beacon is reported.
                     Using b As New Baliza(), vacia As New Baliza(), f As Form1 = AbrirFormulario(MODO_USUARIO.MSM)
                         ConectarIP(f, b.Puerto)
                         ' EMA goes on channel 3 here, so channel 2 is expected back at index 0.
                         RellenarConfiguracion(f, mensaje, "cmbCanal3")
                         ' Only the hemisphere and minutes of Lon B are set, and only the sign of
                         ' the second factor, to check that a zero degree value and a zero factor
                         ' survive the round trip.
                         Cmb(f, "cmbLonB").SelectedIndex = 1
                         Nud(f, "nudLonB_min").Value = 30
                         Cmb(f, "cmbAn2_FactB_Signo").SelectedIndex = 1
                         Using d As New Dialogos("Yes")
                             Btn(f, "btnEscribirDispositivo").PerformClick()
                         End Using
                         ' These are changed after writing, so the values asserted below can only
                         ' come from the read.
                         Nud(f, "nudLatA_grados").Value = 1
                         Cmb(f, "cmbLatA").SelectedIndex = 0
                         Using d As New Dialogos()
                             Btn(f, "btnLeerDispositivo").PerformClick()
                             ' The MSM mode reads a written beacon without any message box.
                             Assert.Empty(d.Textos)
                         End Using
                         Assert.Equal(43, Nud(f, "nudLatA_grados").Value)
                         Assert.Equal(21.5D, Nud(f, "nudLatA_min").Value)
                         Assert.Equal(1, Cmb(f, "cmbLatA").SelectedIndex)
                         Assert.Equal(24.1234D, Nud(f, "nudLonA_min").Value)
                         Assert.Equal({1, 1}, {Cmb(f, "cmbLonA").SelectedIndex, Cmb(f, "cmbLonB").SelectedIndex})
                         Assert.Equal({0, 30}, {Nud(f, "nudLonB_grados").Value, Nud(f, "nudLonB_min").Value})
                         Assert.Equal(mensaje, Ctl(Of TextBox)(f, "txtAIS_Mensaje").Text)
                         Assert.Equal({0, 3}, {Cmb(f, "cmbCanal2").SelectedIndex, Cmb(f, "cmbCanal3").SelectedIndex})
                         Assert.Equal({20, 15, 7}, {Nud(f, "nudEMA_TimeOut").Value, Nud(f, "nudEMA_SampleInterval").Value, Nud(f, "nudEMA_RetardoIni").Value})
                         Assert.Equal(1, Cmb(f, "cmbAn1_FactB_Signo").SelectedIndex)
                         Assert.Equal(1.25D, Nud(f, "nudAn1_FactB").Value)
                         Assert.Equal(0D, Nud(f, "nudAn2_FactB").Value)
                         Assert.Equal("BUOY 1", Ctl(Of TextBox)(f, "txtName").Text)

                         ' ConectarIP first closes the open link when the button shows CLOSE, then
                         ' connects to the empty beacon.
                         ConectarIP(f, vacia.Puerto)
                         Using d As New Dialogos()
                             Btn(f, "btnLeerDispositivo").PerformClick()
                             Assert.Equal({"It is not possible to read the beacon configuration as it has not been recorded.", "Process finished with errors."}, d.Textos)
                         End Using
                     End Using
                 End Sub)
    End Sub

    <Fact>
    Public Sub Borrado_DejaLaMemoriaEnFFSoloTrasSi()
        EnHiloUI(Sub()
                     ' Every byte starts at &H11, so the bytes the erase leaves alone are still
                     ' visible afterwards.
                     Using b As New Baliza(Enumerable.Repeat(CByte(&H11), 190).ToArray()), f As Form1 = AbrirFormulario()
                         ConectarIP(f, b.Puerto)
                         Using d As New Dialogos("No")
                             Btn(f, "btnBorrarMemo").PerformClick()
                             Assert.Equal({"All the configuration will be remove!! Are you sure??"}, d.Textos)
                         End Using
                         ' Answering No must send no frame at all; the beacon counts one output
                         ' line per read or write frame.
                         Assert.Equal(0, b.Tramas())
                         Using d As New Dialogos("Yes")
                             Btn(f, "btnBorrarMemo").PerformClick()
                             Assert.Equal("Memory cleared successfully.", d.Textos.Last())
                         End Using
                         Btn(f, "btnIPConectar").PerformClick()
                         Dim m As Byte() = b.LeerMemoria()
                         ' The erase covers bytes 0 to 169 only. The name area from byte 170 keeps
                         ' its old contents.
                         Assert.All(m.Take(170), Sub(x) Assert.Equal(&HFF, x))
                         Assert.All(m.Skip(170), Sub(x) Assert.Equal(&H11, x))
                     End Using
                 End Sub)
    End Sub

    'Valor de cada campo que el fichero guarda, por nombre de control.
    Private Shared Function Campos(f As Form) As Dictionary(Of String, String)
        ' Collects values by control name, descending only into panels, tab controls and tab
        ' pages. A combo counts by its selected index, so the comparison does not depend on item
        ' texts.
        Dim todos As New Dictionary(Of String, String)
        Dim recorrer As Action(Of Control) = Sub(padre)
                                                 For Each c As Control In padre.Controls
                                                     If TypeOf c Is NumericUpDown Then todos(c.Name) = CType(c, NumericUpDown).Value.ToString()
                                                     If TypeOf c Is ComboBox Then todos(c.Name) = CType(c, ComboBox).SelectedIndex.ToString()
                                                     If TypeOf c Is CheckBox Then todos(c.Name) = CType(c, CheckBox).Checked.ToString()
                                                     If TypeOf c Is TextBox Then todos(c.Name) = c.Text
                                                     If TypeOf c Is Panel OrElse TypeOf c Is TabControl OrElse TypeOf c Is TabPage Then recorrer(c)
                                                 Next
                                             End Sub
        recorrer(f)
        ' These hold the connection settings, which the configuration file does not carry.
        For Each ajeno In {"cmbListaPuertos", "nudPuertoClienteIP", "txtIP", "TextBox1"}
            todos.Remove(ajeno)
        Next
        Return todos
    End Function

    <Fact>
    Public Sub Fichero_GuardaYCargaTodosLosCampos()
        ' A unique name in the temp folder, so repeated runs do not read each other's file.
        Dim ruta As String = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N") & ".stc")
        EnHiloUI(Sub()
                     ' The file is written from f and read into a second fresh form g, so every
                     ' matching value in g must come from the file.
                     Using f As Form1 = AbrirFormulario(MODO_USUARIO.TELSAREX), g As Form1 = AbrirFormulario(MODO_USUARIO.TELSAREX)
                         Dim d As New Dialogos()
                         For Each nombre In Campos(f).Keys
                             Dim c As Control = f.Controls.Find(nombre, True)(0)
                             If TypeOf c Is NumericUpDown Then
                                 Dim n As NumericUpDown = c
                                 ' Each number goes 1.25 above its minimum, or to its maximum when
                                 ' the range is narrower, so every field leaves its default.
                                 n.Value = Math.Min(n.Maximum, n.Minimum + 1.25D)
                             ElseIf TypeOf c Is ComboBox AndAlso Not nombre.Contains("ResetOutput") AndAlso Not nombre.Contains("Canal") AndAlso nombre <> "cmbAIS_ErrorLight" Then
                                 CType(c, ComboBox).SelectedIndex = 1
                             End If
                         Next
                         Cmb(f, "cmbCanal2").SelectedIndex = 1
                         Cmb(f, "cmbCanal3").SelectedIndex = 2
                         Cmb(f, "cmbAIS_ErrorLight").SelectedIndex = 2
                         Cmb(f, "cmbAIS_ResetOutput").SelectedIndex = 1
                         Cmb(f, "cmbEB_ResetOutput").SelectedIndex = 2
                         Cmb(f, "cmbOC_ResetOutput").SelectedIndex = 3
                         Cmb(f, "cmbEMA_ResetOutput").SelectedIndex = 4
                         Ctl(Of CheckBox)(f, "chkAIS_Msg21").Checked = True
                         Ctl(Of CheckBox)(f, "chkAIS_Msg12").Checked = False
                         Ctl(Of TextBox)(f, "txtName").Text = "NORTH BUOY"
                         Ctl(Of TextBox)(f, "txtAIS_Mensaje").Text = "TEST MESSAGE"
                         d.Dispose()
                         Assert.Empty(d.Textos)
                         Dim guardado As Dictionary(Of String, String) = Campos(f)
                         ' The decimal separator depends on the culture, so a comma is normalised
                         ' before comparing.
                         Assert.Equal("1.25", guardado("nudAn2_vBatAl_OFF").Replace(",", "."))

                         ' The file dialog gets the path typed into its file name box and its Save
                         ' button pressed. The result box that follows gets no answer, so its
                         ' first button is pressed.
                         Using dg As New Dialogos(ruta)
                             Btn(f, "btnEscribirFichero").PerformClick()
                             Assert.Equal({"Save As", "Process done correctly."}, dg.Textos)
                         End Using
                         Using dl As New Dialogos(ruta)
                             Btn(g, "btnLeerFichero").PerformClick()
                             Assert.Equal({"Open", "Process done correctly."}, dl.Textos)
                         End Using
                         ' xUnit compares the two dictionaries by content, key by key.
                         Assert.Equal(guardado, Campos(g))
                     End Using
                 End Sub)
        File.Delete(ruta)
    End Sub

    <Fact>
    Public Sub VentanaDeInformacion_SeAbreDesdeLaVersion()
        EnHiloUI(Sub()
                     ' The information window is modal and has no msgbox_text field, so Dialogos
                     ' records its control texts joined and presses OK.
                     Using d As New Dialogos("OK"), f As Form1 = AbrirFormulario()
                         Pulsar(Ctl(Of Label)(f, "lblVersion"))
                         Assert.Single(d.Textos)
                         Assert.Contains("Version " & CTE_VERSION, d.Textos(0))
                         ' After OK, no visible information window may remain open.
                         Assert.DoesNotContain(Application.OpenForms.Cast(Of Form)(), Function(v) v.Visible AndAlso TypeOf v Is frmInformacion)
                     End Using
                 End Sub)
    End Sub

    <Fact>
    Public Sub PuertoSerie_AvisaSinPuertoYUsaElEscrito()
        EnHiloUI(Sub()
                     Using d As New Dialogos(), f As Form1 = AbrirFormulario()
                         Dim puertos As ComboBox = Cmb(f, "cmbListaPuertos")
                         ' Both the selection and the typed text are cleared, so read and write
                         ' each refuse with the same message.
                         puertos.SelectedIndex = -1
                         puertos.Text = ""
                         Btn(f, "btnLeerDispositivo").PerformClick()
                         Btn(f, "btnEscribirDispositivo").PerformClick()
                         Assert.Equal({"You must select a valid serial port", "You must select a valid serial port"}, d.Textos)
                         'Un puerto escrito, sin elegirlo en la lista, es el que se intenta abrir.
                         puertos.Text = "COM7"
                         Btn(f, "btnLeerDispositivo").PerformClick()
                         ' comActivo is private, so reflection reads which port the form tried to
                         ' open.
                         Dim com As IO.Ports.SerialPort = GetType(Form1).GetProperty("comActivo", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f)
                         Assert.Equal("COM7", com.PortName)
                     End Using
                 End Sub)
    End Sub

    <Fact>
    Public Sub SalidaDeResetRepetida_ImpideGuardarYEscribir()
        EnHiloUI(Sub()
                     Using b As New Baliza(), d As New Dialogos(), f As Form1 = AbrirFormulario(MODO_USUARIO.MSM)
                         ConectarIP(f, b.Puerto)
                         ' An empty message is enough, since this test is about the reset outputs.
                         RellenarConfiguracion(f, "")
                         Cmb(f, "cmbCanal2").SelectedIndex = 1
                         Cmb(f, "cmbEB_TipoComm").SelectedIndex = 0
                         Cmb(f, "cmbEB_Baudrate").SelectedIndex = 0
                         ' AIS and base station both on reset output 2 raise a warning as soon as
                         ' the second one is chosen.
                         Cmb(f, "cmbAIS_ResetOutput").SelectedIndex = 2
                         Cmb(f, "cmbEB_ResetOutput").SelectedIndex = 2
                         Assert.Equal({"Base Station and AIS: Reset output have the same selection."}, d.Textos)
                         d.Textos.Clear()
                         ' Saving to a file and writing to the device both refuse with the devices
                         ' named in the opposite order. No frame reaches the beacon.
                         Btn(f, "btnEscribirFichero").PerformClick()
                         Btn(f, "btnEscribirDispositivo").PerformClick()
                         Assert.Equal({"AIS and Base Station: Reset output have the same selection.", "AIS and Base Station: Reset output have the same selection."}, d.Textos)
                         Assert.Equal(0, b.Tramas())
                         'La salida del dispositivo que no está en uso no cuenta.
                         Cmb(f, "cmbCanal2").SelectedIndex = 0
                         d.Textos.Clear()
                         Btn(f, "btnEscribirDispositivo").PerformClick()
                         Assert.Equal("Configuration updated and saved correctly.", d.Textos.Last())
                     End Using
                 End Sub)
    End Sub

    <Fact>
    Public Sub ValorFueraDeRango_SeAjustaConAviso()
        ' A 190-byte image, zero except for byte 0 and the Lat A value.
        Dim imagen(189) As Byte
        imagen(0) = 9
        imagen(9) = &H40 : imagen(10) = &HC0 : imagen(11) = &H65 : imagen(12) = &H3 'Lat A: 95 grados = 57000000
        EnHiloUI(Sub()
                     Using b As New Baliza(imagen), d As New Dialogos(), f As Form1 = AbrirFormulario()
                         ConectarIP(f, b.Puerto)
                         Btn(f, "btnLeerDispositivo").PerformClick()
                         Assert.Equal(2, d.Textos.Count)
                         ' Channel index 9 is above the allowed maximum and is replaced by 0 with
                         ' a message. Lat A gives the second message.
                         Assert.Equal("The index cannot be higher than the maximum allowed. will be replaced by: 0 (Channel 2)", d.Textos(0))
                         Assert.StartsWith("Lat A (º): Value out of range: 95", d.Textos(1))
                         Assert.Equal(0, Cmb(f, "cmbCanal2").SelectedIndex)
                         ' The out-of-range 95° is clamped to the maximum of 90.
                         Assert.Equal(90, Nud(f, "nudLatA_grados").Value)
                     End Using
                 End Sub)
    End Sub

    <Fact>
    Public Sub Mensajes21y12_HabilitanSusPaneles()
        EnHiloUI(Sub()
                     Using f As Form1 = AbrirFormulario()
                         Dim msg21 As CheckBox = Ctl(Of CheckBox)(f, "chkAIS_Msg21"), msg12 As CheckBox = Ctl(Of CheckBox)(f, "chkAIS_Msg12")
                         msg21.Checked = True
                         msg12.Checked = False
                         Assert.Equal({True, False}, {Ctl(Of Panel)(f, "pnlMsg21").Enabled, Ctl(Of Panel)(f, "pnlMsg12").Enabled})
                         msg21.Checked = False
                         msg12.Checked = True
                         Assert.Equal({False, True}, {Ctl(Of Panel)(f, "pnlMsg21").Enabled, Ctl(Of Panel)(f, "pnlMsg12").Enabled})
                     End Using
                 End Sub)
    End Sub

    <Fact>
    Public Sub TiempoDeValidezEMA_LimitaElIntervalo()
        EnHiloUI(Sub()
                     Using f As Form1 = AbrirFormulario()
                         Nud(f, "nudEMA_SampleInterval").Value = 8
                         Nud(f, "nudEMA_TimeOut").Value = 5
                         ' A timeout of 5 lowers the sample interval maximum to 5, which also
                         ' pulls the value of 8 down to 5.
                         Assert.Equal({5, 5}, {Nud(f, "nudEMA_SampleInterval").Maximum, Nud(f, "nudEMA_SampleInterval").Value})
                     End Using
                 End Sub)
    End Sub

    <Fact>
    Public Sub FuncionUnoDeEntrada_MuestraLosMinutos()
        EnHiloUI(Sub()
                     Using f As Form1 = AbrirFormulario()
                         Btn(f, "btnExternals").PerformClick()
                         For n As Integer = 1 To 4
                             Cmb(f, "cmbExt_Func" & n).SelectedIndex = 1
                             ' Function index 1 shows the minutes field of each input and its
                             ' label, named Label85 to Label88; index 2 hides both.
                             Assert.True(Nud(f, "nudExt_Min" & n).Visible AndAlso Ctl(Of Label)(f, "Label" & (84 + n)).Visible)
                             Cmb(f, "cmbExt_Func" & n).SelectedIndex = 2
                             Assert.False(Nud(f, "nudExt_Min" & n).Visible OrElse Ctl(Of Label)(f, "Label" & (84 + n)).Visible)
                         Next
                     End Using
                 End Sub)
    End Sub

    <Fact>
    Public Sub Filtros_DeNombreYSimboloDecimal()
        EnHiloUI(Sub()
                     Dim cultura As Globalization.CultureInfo = Thread.CurrentThread.CurrentCulture
                     ' es-ES makes the comma the decimal separator. The culture is restored at the
                     ' end because every test shares this UI thread.
                     Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("es-ES")
                     Using f As Form1 = AbrirFormulario()
                         Dim nombre As TextBox = Ctl(Of TextBox)(f, "txtName")
                         nombre.Text = "AB"
                         nombre.SelectionStart = 2
                         ' Ñ is rejected by the name filter: the text stays AB and the caret stays
                         ' at 2.
                         nombre.SelectedText = "Ñ"
                         Assert.Equal({"AB", "2"}, {nombre.Text, nombre.SelectionStart.ToString()})

                         Dim tecla As MethodInfo = GetType(Control).GetMethod("OnKeyPress", BindingFlags.NonPublic Or BindingFlags.Instance)
                         Dim punto As New KeyPressEventArgs("."c), coma As New KeyPressEventArgs(","c)
                         tecla.Invoke(Nud(f, "nudLatA_min"), {punto})
                         tecla.Invoke(Nud(f, "nudLatA_min"), {coma})
                         ' On a decimal field both the point and the comma are turned into the
                         ' culture separator.
                         Assert.Equal({","c, ","c}, {punto.KeyChar, coma.KeyChar})
                         Dim entero As New KeyPressEventArgs(","c)
                         tecla.Invoke(Nud(f, "nudLatA_grados"), {entero})
                         ' An integer field swallows the decimal separator altogether.
                         Assert.True(entero.Handled)
                     End Using
                     Thread.CurrentThread.CurrentCulture = cultura
                 End Sub)
    End Sub

End Class
