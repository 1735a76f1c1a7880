' Designer-managed half of the main window class. It imports two user32 functions for dragging the
' form and declares the controls placed on it: numeric fields, a name box, an IP address and port
' entry with a connect button, and a warning panel with its label. Each control is a WithEvents
' field, so handlers bound with Handles follow whichever control is assigned to that field.
<Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    'Requerid for draging the Form
    Private Declare Sub ReleaseCapture Lib "user32.DLL" ()
    ''' <summary>
    ''' Declared as a Sub, so the message's return value is discarded, and wParam and lParam are
    ''' Integer, which limits both to 32-bit values.
    ''' </summary>
    Private Declare Sub SendMessage Lib "user32.DLL" (ByVal hWnd As IntPtr, ByVal wMsg As Integer, ByVal wParam As Integer, ByVal lParam As Integer)




#Region "Windows Form Diseñador "

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    Friend WithEvents nudExt_Min2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label86 As System.Windows.Forms.Label
    Friend WithEvents nudExt_Min1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label85 As System.Windows.Forms.Label
    Friend WithEvents txtName As System.Windows.Forms.TextBox
    Friend WithEvents Label70 As System.Windows.Forms.Label
    Friend WithEvents nudOC_KeepAlive As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label89 As System.Windows.Forms.Label
    Friend WithEvents nudEB_KeepAlive As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label90 As System.Windows.Forms.Label
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents pnlIP As System.Windows.Forms.Panel
    Friend WithEvents txtIP As System.Windows.Forms.TextBox
    Friend WithEvents nudPuertoClienteIP As System.Windows.Forms.NumericUpDown
    Friend WithEvents LabelX59 As System.Windows.Forms.Label
    Friend WithEvents btnIPConectar As System.Windows.Forms.Button
    Friend WithEvents Label91 As System.Windows.Forms.Label
    Friend WithEvents pnlWarning As System.Windows.Forms.Panel
    Friend WithEvents lblWarning As System.Windows.Forms.Label

#End Region

End Class
