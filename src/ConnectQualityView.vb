''' <summary>
''' Shows whether a network connection is available. CheckInetConnection is called on every tick
''' of MenuPage.Timer1, so it only asks the machine and sends no request.
''' </summary>
Public Class ConnectQualityView
    Inherits System.Windows.Forms.UserControl

    Private ReadOnly lblQuality As New System.Windows.Forms.Label With {.Dock = DockStyle.Fill, .TextAlign = ContentAlignment.MiddleCenter}

    Public Sub New()
        Controls.Add(lblQuality)
    End Sub

    Public Function CheckInetConnection() As Boolean
        Dim Available As Boolean = My.Computer.Network.IsAvailable
        lblQuality.Text = If(Available, "Connection: Available", "Connection: Not Available")
        lblQuality.ForeColor = If(Available, Color.Green, Color.Red)
        Return Available
    End Function

    Private Sub ConnectQualityView_Load(sender As Object, e As EventArgs) Handles Me.Load
        CheckInetConnection()
    End Sub
End Class
