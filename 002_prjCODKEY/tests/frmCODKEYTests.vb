'Windows Forms under Mono takes one window at a time.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

'frmCODKEY with its key events raised as Windows Forms raises them for a key in the window.
Friend Class KeyedForm
    Inherits prjCODKEY.frmCODKEY

    Public Sub Down(key As Keys)
        OnKeyDown(New KeyEventArgs(key))
    End Sub

    Public Sub Press(character As Char)
        OnKeyPress(New KeyPressEventArgs(character))
    End Sub

    Public Sub Up(key As Keys)
        OnKeyUp(New KeyEventArgs(key))
    End Sub

    Public Function TextOf(label As String) As String
        Return Controls(label).Text
    End Function
End Class

Public Class frmCODKEYTests

    <Fact>
    Public Sub KeyDownShowsTheKeyCodeAndClearsTheEarlierPress()
        Using form As New KeyedForm
            form.Press("a"c)
            form.Down(Keys.A)
            Assert.Equal("65", form.TextOf("lblDOWN"))
            Assert.Equal("", form.TextOf("lblPRESS"))
            Assert.Equal("", form.TextOf("lblCHAR"))
        End Using
    End Sub

    <Fact>
    Public Sub KeyPressShowsTheCharacterCodeAndTheCharacter()
        Using form As New KeyedForm
            form.Press("a"c)
            Assert.Equal("97", form.TextOf("lblPRESS"))
            Assert.Equal(" a", form.TextOf("lblCHAR"))
        End Using
    End Sub

    <Fact>
    Public Sub KeyUpShowsTheKeyCode()
        Using form As New KeyedForm
            form.Up(Keys.A)
            Assert.Equal("65", form.TextOf("lblUP"))
        End Using
    End Sub

    <Fact>
    Public Sub ClosingShowsTheAboutMessage()
        Dim message As String = Nothing
        Using form As New KeyedForm, answer As New Timer With {.Interval = 100}
            'Runs inside the message box's own loop: reads the open message box (under Mono a form that
            'keeps its text in msgbox_text) and answers it.
            AddHandler answer.Tick,
                Sub()
                    For Each open As Form In Application.OpenForms
                        If open IsNot form Then
                            message = CStr(open.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(open))
                            answer.Stop()
                            open.Close()
                            Exit For
                        End If
                    Next
                End Sub
            form.Show()
            answer.Start()
            form.Close()
        End Using
        Assert.Equal("CODKEYNT - Keyboard code viewer, version 4" & vbLf & "(J.Q.Sample, Sampletown, 19/10/20, 04:00:00, size 18432)", message)
    End Sub
End Class
