' Dialog form that closes from its button and, when the donation picture is clicked, opens a
' donation web page through the system's default URL handler.
Namespace acs
Public Class frmSupport

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    Private Sub btnClose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Private Sub picDonate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picDonate.Click
        Try
            ' Any exception from launching the URL is caught and ignored, so a failed launch shows
            ' no message and leaves the form open.
            Process.Start("https://www.paypal.com/xclick/business=donations%40vendor.example&item_name=Amazon+Cover+Search&no_note=1&tax=0&currency_code=EUR")
        Catch ex As Exception

        End Try
    End Sub
End Class
End Namespace
