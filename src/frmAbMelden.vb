''' <summary>
''' Asks for a password before signing off: releasing Escape or Enter in the password box writes a
''' code to the shared intFensterG and closes the form.
''' </summary>
Public Class frmAbMelden

    Private Sub frmAbMelden_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        txtPasswort.Text = ""

    End Sub

    Private Sub frmAbMelden_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtPasswort.KeyUp

        Select Case e.KeyCode

            Case Windows.Forms.Keys.Escape

                ' Escape returns to the main menu.
                intFensterG = intFrmMEGC
                Me.Close()

            Case Windows.Forms.Keys.Enter

                ' Only an exact match sets the exit code; empty or other text falls to the error
                ' branch.
                If txtPasswort.Text = "08154711" Then

                    intFensterG = intExitGC
                    Me.Close()

                Else

                    ' There is no retry: after the message the form closes just as Escape does.
                    MsgBox("Das Passwort ist nicht korrekt.", MsgBoxStyle.Critical, "Abmeldung")
                    intFensterG = intFrmMEGC
                    Me.Close()

                End If

        End Select

    End Sub

End Class
