' Runs the main window: a borderless, double-buffered form that the user drags by its title area,
' and three buttons that switch the pages of TabControl1. Each button's Tag records whether it is
' active, and ESTADO_BOTON sets that Tag and the button's colours. Two channel combos each assign
' a device panel (pnlEB, pnlOC or pnlEMA) to channel 2 or 3. A panel's Tag holds the channel that
' owns it, and panels are stacked so that channel 3's panel sits below channel 2's. Form1_Load
' must run first: it restores saved connection settings, fills the combos, resets panel ownership
' and then selects the first item of each channel combo.
Imports System.Runtime.InteropServices

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Declared WithEvents so that this form can handle the client's events with Handles clauses.
    ''' </summary>
    Public WithEvents ClienteIP As New clsCliente

    Public mvarProcesoConexionError As Boolean = False

    ''' <summary>
    ''' Starts as an empty array rather than Nothing, so reading its Length gives 0 before any data
    ''' arrives.
    ''' </summary>
    Public mvarDatosRecibidosCOM() As Byte = {}
    Public mvarActivoDataReceived As Boolean = False

    Protected Overrides ReadOnly Property CreateParams As CreateParams
        Get
            Dim cp As CreateParams = MyBase.CreateParams
            ' &H2000000 is the Win32 WS_EX_COMPOSITED extended style, which makes Windows paint
            ' the form and all its child controls double-buffered, reducing flicker.
            cp.ExStyle = cp.ExStyle Or &H2000000
            Return cp
        End Get
    End Property

    Private Sub lblTitulo_MouseDown(sender As Object, e As MouseEventArgs) Handles lblTitulo.MouseDown, pnlTitulo.MouseDown
        ' The label or panel holds the mouse capture after MouseDown, so the capture is released
        ' before Windows is asked to move the window.
        ReleaseCapture()
        ' Sends WM_SYSCOMMAND with the move command plus the caption hit-test code, so Windows
        ' drags the borderless form as if its title bar were held.
        SendMessage(Handle, &H112&, &HF012&, 0)
    End Sub

    Public Sub New()
        InitializeComponent()

        ' An empty caption together with no ControlBox removes the system title text and buttons,
        ' leaving the custom title panel in their place.
        Me.Text = String.Empty
        Me.ControlBox = False

        Me.DoubleBuffered = True

        'Que no tape la barra de tareas al maximizar
        Me.MaximizedBounds = Screen.PrimaryScreen.WorkingArea
    End Sub

    Private Sub btnMaximizar_Click(sender As Object, e As EventArgs)
        If WindowState = FormWindowState.Normal Then
            WindowState = FormWindowState.Maximized
        Else
            WindowState = FormWindowState.Normal
        End If
    End Sub


    Private Sub BtnCerrar_Click(sender As Object, e As EventArgs) Handles btnCerrar.Click
        Me.Cursor = Cursors.WaitCursor

        Me.Dispose()
        Application.Exit()
        End
    End Sub

    Private Sub btnMinimizar_Click(sender As Object, e As EventArgs)
        WindowState = FormWindowState.Minimized
    End Sub

    Private Sub BtnGeneral_Click(sender As Object, e As EventArgs) Handles btnGeneral.Click
        Try
            ' The button acts only while its Tag is 0, meaning not active, so clicking the already
            ' active page does nothing.
            If btnGeneral.Tag = 0 Then
                TabControl1.SelectedIndex = 0
                ESTADO_BOTON(btnGeneral, True)
                ESTADO_BOTON(btnExternals, False)
                ESTADO_BOTON(btnAnalog, False)
            End If
        Catch ex As Exception

        End Try
    End Sub


    Private Sub BtnExternals_Click(sender As Object, e As EventArgs) Handles btnExternals.Click
        Try
            If btnExternals.Tag = 0 Then
                TabControl1.SelectedIndex = 1
                ESTADO_BOTON(btnGeneral, False)
                ESTADO_BOTON(btnExternals, True)
                ESTADO_BOTON(btnAnalog, False)
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub BtnAnalog_Click(sender As Object, e As EventArgs) Handles btnAnalog.Click
        Try
            If btnAnalog.Tag = 0 Then
                TabControl1.SelectedIndex = 2
                ESTADO_BOTON(btnGeneral, False)
                ESTADO_BOTON(btnExternals, False)
                ESTADO_BOTON(btnAnalog, True)
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Tag 1 marks the active page button and Tag 0 an inactive one, and the three click handlers
    ''' test this. The active button is filled blue with white text. An inactive button is white
    ''' with blue text and shows the light blue only on hover or press.
    ''' </summary>
    Private Sub ESTADO_BOTON(ByVal btnIn As Button, ByVal Activar As Boolean)
        Try
            If Activar Then
                btnIn.Tag = 1
                btnIn.BackColor = COLOR_AZUL_TELSAREX
                btnIn.ForeColor = Color.White
                btnIn.FlatAppearance.MouseOverBackColor = COLOR_AZUL_TELSAREX
                btnIn.FlatAppearance.MouseDownBackColor = COLOR_AZUL_TELSAREX
            Else
                btnIn.Tag = 0
                btnIn.BackColor = Color.White
                btnIn.ForeColor = COLOR_AZUL_TELSAREX
                btnIn.FlatAppearance.MouseOverBackColor = COLOR_AZUL_TELSAREX_CLARO
                btnIn.FlatAppearance.MouseDownBackColor = COLOR_AZUL_TELSAREX_CLARO
            End If
        Catch ex As Exception

        End Try
    End Sub


    Private Sub cmbCanal2_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbCanal2.SelectedIndexChanged
        Try
            Dim vNuevaLocation As Point = New Point
            Dim vDispositivoCanal2 As Integer
            Dim vDispositivoCanal3 As Integer

            ' The cases follow ENUM_PUERTOS, so the designer item order must match it.
            vDispositivoCanal2 = cmbCanal2.SelectedIndex
            vDispositivoCanal3 = cmbCanal3.SelectedIndex

            ' Index 0 may be shared by both channels, because only a positive index that equals
            ' channel 3's choice is rejected.
            If vDispositivoCanal2 > 0 And vDispositivoCanal2 = vDispositivoCanal3 Then
                MsgBox("Device already selected.")
                ' Restoring the previous index raises this handler again, and that run takes the
                ' else branch with the old value and rebuilds the layout.
                cmbCanal2.SelectedIndex = mvarUltimoDispSeleccionado_Canal_2
            Else
                mvarUltimoDispSeleccionado_Canal_2 = vDispositivoCanal2

                ' Any panel owned by channel 2 is first freed and hidden, so reselecting the same
                ' device hides it and then shows it again.
                If pnlEB.Tag = 2 Then
                    pnlEB.Tag = 0
                    pnlEB.Visible = False
                End If
                If pnlOC.Tag = 2 Then
                    pnlOC.Tag = 0
                    pnlOC.Visible = False
                End If
                If pnlEMA.Tag = 2 Then
                    pnlEMA.Tag = 0
                    pnlEMA.Visible = False
                End If

                ' The channel 2 panel always goes at (10, 170). vNuevaLocation is the spot just
                ' below it, for example (10, 290) when pnlEB is 120 high, or (10, 170) when
                ' channel 2 is disabled.
                Select Case vDispositivoCanal2
                    Case ENUM_PUERTOS.BaseStation
                        pnlEB.Tag = 2
                        lblEB_Channel.Text = "Channel 2"
                        pnlEB.Location = New Point(10, 170)
                        pnlEB.Visible = True
                        vNuevaLocation = New Point(10, 170 + pnlEB.Height)
                    Case ENUM_PUERTOS.Oceancom
                        pnlOC.Tag = 2
                        lblOC_Channel.Text = "Channel 2"
                        pnlOC.Location = New Point(10, 170)
                        pnlOC.Visible = True
                        vNuevaLocation = New Point(10, 170 + pnlOC.Height)
                    Case ENUM_PUERTOS.EMA
                        pnlEMA.Tag = 2
                        lblEMA_Channel.Text = "Channel 2"
                        pnlEMA.Location = New Point(10, 170)
                        pnlEMA.Visible = True
                        vNuevaLocation = New Point(10, 170 + pnlEMA.Height)
                        ' Maximum is set before Value so that 5 falls inside the allowed range
                        ' even if the old Maximum was lower. Setting a Value outside the range
                        ' would throw.
                        nudEMA_TimeOut.Value = 10
                        nudEMA_SampleInterval.Maximum = nudEMA_TimeOut.Value
                        nudEMA_SampleInterval.Value = 5
                    Case ENUM_PUERTOS.Deshabilitado
                        vNuevaLocation = New Point(10, 170)
                End Select

                ' A new channel 2 panel can change the height above channel 3's panel, so channel
                ' 3's panel is moved to keep the two stacked without a gap or overlap.
                Select Case vDispositivoCanal3
                    Case ENUM_PUERTOS.BaseStation
                        pnlEB.Location = vNuevaLocation
                    Case ENUM_PUERTOS.Oceancom
                        pnlOC.Location = vNuevaLocation
                    Case ENUM_PUERTOS.EMA
                        pnlEMA.Location = vNuevaLocation
                End Select

            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub cmbCanal3_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbCanal3.SelectedIndexChanged
        Try
            Dim vNuevaLocation As Point = New Point
            Dim vDispositivoCanal2 As Integer
            Dim vDispositivoCanal3 As Integer

            vDispositivoCanal2 = cmbCanal2.SelectedIndex
            vDispositivoCanal3 = cmbCanal3.SelectedIndex

            ' The same duplicate guard as for channel 2, seen from channel 3. A rejected choice
            ' falls back to the last accepted index.
            If vDispositivoCanal3 > 0 And vDispositivoCanal2 = vDispositivoCanal3 Then
                MsgBox("Device already selected.")
                cmbCanal3.SelectedIndex = mvarUltimoDispSeleccionado_Canal_3
            Else
                mvarUltimoDispSeleccionado_Canal_3 = vDispositivoCanal3

                ' Only panels owned by channel 3 are freed here, and channel 2's panel keeps its
                ' place.
                If pnlOC.Tag = 3 Then
                    pnlOC.Tag = 0
                    pnlOC.Visible = False
                End If
                If pnlEB.Tag = 3 Then
                    pnlEB.Tag = 0
                    pnlEB.Visible = False
                End If
                If pnlEMA.Tag = 3 Then
                    pnlEMA.Tag = 0
                    pnlEMA.Visible = False
                End If

                ' Channel 3's position depends only on which panel channel 2 shows: directly at y
                ' 170 when channel 2 is disabled, otherwise 170 plus that panel's height.
                Select Case vDispositivoCanal2
                    Case ENUM_PUERTOS.Deshabilitado
                        vNuevaLocation = New Point(10, 170)
                    Case ENUM_PUERTOS.BaseStation
                        vNuevaLocation = New Point(10, 170 + pnlEB.Height)
                    Case ENUM_PUERTOS.Oceancom
                        vNuevaLocation = New Point(10, 170 + pnlOC.Height)
                    Case ENUM_PUERTOS.EMA
                        vNuevaLocation = New Point(10, 170 + pnlEMA.Height)
                End Select

                Select Case vDispositivoCanal3
                    Case ENUM_PUERTOS.BaseStation
                        pnlEB.Tag = 3
                        lblEB_Channel.Text = "Channel 3"
                        pnlEB.Location = vNuevaLocation
                        pnlEB.Visible = True
                    Case ENUM_PUERTOS.Oceancom
                        pnlOC.Tag = 3
                        lblOC_Channel.Text = "Channel 3"
                        pnlOC.Location = vNuevaLocation
                        pnlOC.Visible = True
                    Case ENUM_PUERTOS.EMA
                        pnlEMA.Tag = 3
                        lblEMA_Channel.Text = "Channel 3"
                        pnlEMA.Location = vNuevaLocation
                        pnlEMA.Visible = True
                        ' This uses the same order as channel 2: timeout first, then the
                        ' interval's Maximum, then its Value.
                        nudEMA_TimeOut.Value = 10
                        nudEMA_SampleInterval.Maximum = nudEMA_TimeOut.Value
                        nudEMA_SampleInterval.Value = 5
                End Select

            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub Form1_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try

            'Actualizar Version
            lblVersion.Text = "Version " + CTE_VERSION

            ' Runs before any settings are parsed, and the other setup steps follow it.
            Detectar_Simbolo_Decimal()

            CargarControles_SegunTipoUsuario()


            'Cargar la tabla de conversion 6Bit->ASCII 
            Cargar_Tabla_lstSixBitToAsc()

            'Cargar lista de COMs
            RellenarComboComs()

            ' InStr returns a 1-based position, so a value above 0 means "COM" appears anywhere in
            ' the saved port name. Any other saved value leaves the port combo and the IP fields
            ' untouched.
            If My.Settings.PuertoConexion <> "" And (My.Settings.PuertoConexion = "IP" Or InStr(My.Settings.PuertoConexion, "COM") > 0) Then

                cmbListaPuertos.Text = My.Settings.PuertoConexion

                ' The saved TCP string is host and port joined by one colon, for example
                ' "myhost:4001", which gives txtIP "myhost" and port 4001. Any other number of
                ' parts is ignored.
                Dim vCadena() As String = Split(My.Settings.CadenaConexionTCP, ":")
                Try
                    If vCadena.Length = 2 Then
                        txtIP.Text = vCadena(0)
                        ' A non-numeric port, or one outside the control's range, throws, and the
                        ' inner Try swallows it so the rest of the load continues.
                        nudPuertoClienteIP.Value = CDec(vCadena(1))
                    End If
                Catch ex As Exception

                End Try

            End If


            'Se puede mostrar un mensaje de advertencia
            lblWarning.Text = ""

            ' The tab control goes behind everything and the three buttons come to the front, so
            ' the buttons stay drawn above it and act as the page selectors.
            TabControl1.SendToBack()

            btnAnalog.BringToFront()
            btnExternals.BringToFront()
            btnGeneral.BringToFront()

            pnlEB.Visible = False
            pnlOC.Visible = False
            pnlEMA.Visible = False

            ' The panels are moved onto the first page before any channel handler positions them,
            ' so their coordinates are relative to TabPage1.
            pnlEB.Parent = TabPage1
            pnlOC.Parent = TabPage1
            pnlEMA.Parent = TabPage1

            ' Tag 0 marks each panel as owned by no channel. The channel handlers test for 2 or 3
            ' and must not find leftover values.
            pnlEB.Tag = 0
            pnlOC.Tag = 0
            pnlEMA.Tag = 0

            ' Changing the index raises the SelectedIndexChanged handlers above, which lay out the
            ' panels for the first item of each combo.
            cmbCanal2.SelectedIndex = 0
            cmbCanal3.SelectedIndex = 0

            cmbExtOut_State1.SelectedIndex = 0
            cmbExtOut_State2.SelectedIndex = 0
            cmbExtOut_State3.SelectedIndex = 0
            cmbExtOut_State4.SelectedIndex = 0

            cmbExt_Func1.SelectedIndex = 0
            cmbExt_State1.SelectedIndex = 0

            cmbExt_Func2.SelectedIndex = 0
            cmbExt_State2.SelectedIndex = 0

            cmbExt_Func3.SelectedIndex = 0
            cmbExt_State3.SelectedIndex = 0

            cmbExt_Func4.SelectedIndex = 0
            cmbExt_State4.SelectedIndex = 0

            cmbLatA.SelectedIndex = 0
            cmbLonA.SelectedIndex = 0

            cmbLatB.SelectedIndex = 0
            cmbLonB.SelectedIndex = 0

            ' This fills the reset-output, light and communication-type combos after the combos
            ' above have been selected. It does not choose an item in any of them.
            RellenarCombos_ExternalOutput()

            Crear_ToolTips()

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub Crear_ToolTips()
        Try

            Dim toolTip1 As New ToolTip()

            ' The tip stays visible for 3000 ms, appears 100 ms after hovering and reappears 500
            ' ms later when moving between controls. ShowAlways shows it even when the form is not
            ' active.
            toolTip1.AutoPopDelay = 3000
            toolTip1.InitialDelay = 100
            toolTip1.ReshowDelay = 500
            toolTip1.ShowAlways = True

            'Assign your custom tool tips
            toolTip1.SetToolTip(Me.nudEMA_SampleInterval, "Always less than 'Valid data timeout (min)'")

        Catch ex As Exception

        End Try

    End Sub
    Private Sub RellenarCombos_ExternalOutput()
        ' With On Error Resume Next, a failing statement is skipped and the remaining items are
        ' still added.
        On Error Resume Next

        ' Every combo is cleared first, so calling this again does not duplicate items.
        cmbEB_ResetOutput.Items.Clear()
        cmbOC_ResetOutput.Items.Clear()
        cmbEMA_ResetOutput.Items.Clear()
        cmbAIS_ResetOutput.Items.Clear()

        cmbAIS_Light.Items.Clear()
        cmbAIS_ErrorLight.Items.Clear()

        Dim tmpStrOutput As String = "External output "
        Dim tmpStrInput As String = "External input "
        Dim tmpStrAnalog As String = "Analogical "

        ' In every reset-output combo, index 0 is "Disable" and indices 1 to 4 map to external
        ' outputs 1 to 4.
        cmbEB_ResetOutput.Items.Add("Disable")
        cmbEB_ResetOutput.Items.Add(tmpStrOutput + "1")
        cmbEB_ResetOutput.Items.Add(tmpStrOutput + "2")
        cmbEB_ResetOutput.Items.Add(tmpStrOutput + "3")
        cmbEB_ResetOutput.Items.Add(tmpStrOutput + "4")

        cmbOC_ResetOutput.Items.Add("Disable")
        cmbOC_ResetOutput.Items.Add(tmpStrOutput + "1")
        cmbOC_ResetOutput.Items.Add(tmpStrOutput + "2")
        cmbOC_ResetOutput.Items.Add(tmpStrOutput + "3")
        cmbOC_ResetOutput.Items.Add(tmpStrOutput + "4")

        cmbAIS_ResetOutput.Items.Add("Disable")
        cmbAIS_ResetOutput.Items.Add(tmpStrOutput + "1")
        cmbAIS_ResetOutput.Items.Add(tmpStrOutput + "2")
        cmbAIS_ResetOutput.Items.Add(tmpStrOutput + "3")
        cmbAIS_ResetOutput.Items.Add(tmpStrOutput + "4")

        cmbEMA_ResetOutput.Items.Add("Disable")
        cmbEMA_ResetOutput.Items.Add(tmpStrOutput + "1")
        cmbEMA_ResetOutput.Items.Add(tmpStrOutput + "2")
        cmbEMA_ResetOutput.Items.Add(tmpStrOutput + "3")
        cmbEMA_ResetOutput.Items.Add(tmpStrOutput + "4")

        ' The light combos list inputs instead of outputs: index 0 is "Disable", 1 to 4 are
        ' external inputs and 5 to 6 are analog inputs 1 and 2.
        cmbAIS_Light.Items.Add("Disable")
        cmbAIS_Light.Items.Add(tmpStrInput + "1")
        cmbAIS_Light.Items.Add(tmpStrInput + "2")
        cmbAIS_Light.Items.Add(tmpStrInput + "3")
        cmbAIS_Light.Items.Add(tmpStrInput + "4")
        cmbAIS_Light.Items.Add(tmpStrAnalog + "1")
        cmbAIS_Light.Items.Add(tmpStrAnalog + "2")

        cmbAIS_ErrorLight.Items.Add("Disable")
        cmbAIS_ErrorLight.Items.Add(tmpStrInput + "1")
        cmbAIS_ErrorLight.Items.Add(tmpStrInput + "2")
        cmbAIS_ErrorLight.Items.Add(tmpStrInput + "3")
        cmbAIS_ErrorLight.Items.Add(tmpStrInput + "4")
        cmbAIS_ErrorLight.Items.Add(tmpStrAnalog + "1")
        cmbAIS_ErrorLight.Items.Add(tmpStrAnalog + "2")

        RecargarCombos_TipoComunicacion(cmbAIS_TipoComm)
        RecargarCombos_TipoComunicacion(cmbEB_TipoComm)
        RecargarCombos_TipoComunicacion(cmbOC_TipoComm)
        RecargarCombos_TipoComunicacion(cmbEMA_TipoComm)

    End Sub

    ''' <summary>
    ''' Items are added in a fixed order, so index 0 is RS232 through index 3, which is RS485 Slave,
    ''' in all four combos that call this.
    ''' </summary>
    Private Sub RecargarCombos_TipoComunicacion(ByRef cmbIn As ComboBox)
        Try
            cmbIn.Items.Clear()
            cmbIn.Items.Add("RS232")
            cmbIn.Items.Add("RS422")
            cmbIn.Items.Add("RS485 Master")
            cmbIn.Items.Add("RS485 Slave")
        Catch ex As Exception

        End Try
    End Sub

    Private Sub CargarControles_SegunTipoUsuario()
        Try

            ' The user mode comes from the saved settings, so it takes effect at the next load.
            mvarModoUsuario = My.Settings.TipoUsuario

            ' The Analog tab button is shown only in the TELSAREX user mode.
            If mvarModoUsuario = MODO_USUARIO.TELSAREX Then
                btnAnalog.Visible = True
            Else
                btnAnalog.Visible = False
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

End Class
