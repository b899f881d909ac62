' Shows in labels the key pressed and released, and a message box when the window closes; KeyDown
' and KeyUp both write lblPRESS, so it holds the numeric code of the latest event.
Imports System.Windows
Imports System.Windows.Input
Imports System.Windows.Controls

Class wpfCODKEY
    Public Sub New()
        InitializeComponent()
    End Sub

    Private Sub wpfCODKEY_Closed(sender As Object, e As System.EventArgs) Handles Me.Closed
        Dim txt As String = "COKEYWPF - Keyboard code viewer, version 1" & vbLf
        txt &= "(E.H.Dradalio, Baku, 19/10/22, 01:00:00, size 15360)"
        MsgBox(txt)
    End Sub

    Private Sub wpfCODKEY_KeyDown(sender As Object, e As System.Windows.Input.KeyEventArgs) Handles Me.KeyDown
        ' Assigning the Key enum to Integer gives its number (Key.A gives 44), while the label fed
        ' e.Key shows the name.
        Dim keyCode As Integer = e.Key
        lblDOWN.Content = e.Key
        lblPRESS.Content = keyCode
    End Sub

    Private Sub wpfCODKEY_KeyUp(sender As Object, e As System.Windows.Input.KeyEventArgs) Handles Me.KeyUp
        Dim keyCode As Integer = e.Key
        lblUP.Content = e.Key
        lblPRESS.Content = keyCode
    End Sub
End Class
