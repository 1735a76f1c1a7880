''' <summary>
''' Shows CTE_VERSION as the version label on load; clicking Aceptar closes the form.
''' </summary>
Public Class frmInformacion

    Private Sub frmInformacion_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        lblVersionInfo.Text = "Version " & CTE_VERSION
    End Sub

    Private Sub btnAceptar_Click(sender As Object, e As EventArgs) Handles btnAceptar.Click
        Me.Close()
    End Sub

End Class
