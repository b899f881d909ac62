''' <summary>
''' Shows the keyboard codes the form receives: KeyDown writes the key code and clears the press
''' labels, KeyPress then fills in the character code and character, and KeyUp records the code of
''' the released key.
''' </summary>
Public Class frmCODKEY
    Private Sub frmCODKEY_FormClosed(sender As Object, e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Dim msg As String = "CODKEYNT - Keyboard code viewer, version 4" & vbLf
        msg &= "(J.Q.Sample, Sampletown, 19/10/20, 04:00:00, size 18432)"
        MsgBox(msg)
  
    End Sub

    Private Sub frmCODKEY_KeyDown(sender As Object,ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        lblDOWN.Text = e.KeyCode
        ' Cleared so that keys raising no KeyPress, such as arrow keys, leave no stale character
        ' from the previous key.
        lblPRESS.Text = ""
        lblCHAR.Text = ""
        
    End Sub

    Private Sub frmCODKEY_KeyPress(sender As Object,ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        lblPRESS.Text = Asc(e.KeyChar).ToString
        lblCHAR.Text = " " & e.KeyChar
    End Sub

   
    Private Sub frmCODKEY_KeyUp(sender As Object,ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyUp
        lblUP.Text = e.KeyCode
    End Sub
    
End Class
