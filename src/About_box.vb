Public Class About_box

    Private Sub About_box_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'when the form loads, the tmr_appear will start
        tmr_appear.Start()
    End Sub

    Private Sub tmr_appear_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmr_appear.Tick
        'twenty ticks of 0.05 fade the form in, then the timer stops
        Me.Opacity += 0.05
        If Me.Opacity = 1.0 Then
            tmr_appear.Stop()
        End If
    End Sub

End Class
