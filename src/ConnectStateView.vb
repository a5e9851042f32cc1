''' <summary>
''' Shows whether the machine is connected to a network when the form opens.
''' </summary>
Public Class ConnectStateView
    Inherits System.Windows.Forms.UserControl

    Private ReadOnly lblState As New System.Windows.Forms.Label With {.Dock = DockStyle.Fill, .TextAlign = ContentAlignment.MiddleCenter}

    Public Sub New()
        Controls.Add(lblState)
    End Sub

    Private Sub ConnectStateView_Load(sender As Object, e As EventArgs) Handles Me.Load
        lblState.Text = If(New ConnectQualityView().CheckInetConnection(), "Network: Connected", "Network: Disconnected")
    End Sub
End Class
