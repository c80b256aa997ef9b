' Shows version info after hiding and disabling the device taskbar through native calls; the
' button, Enter or Escape sets intFensterG to intFrmMEGC and closes the form.
Imports System.Runtime.InteropServices
Public Class frmInfo

    ''' <summary>
    ''' Imports from coredll.dll pass strings as wide strings.
    ''' </summary>
    Public Declare Function FindWindow Lib "coredll.dll" (<MarshalAs(UnmanagedType.LPWStr)> ByVal className As String, <MarshalAs(UnmanagedType.LPWStr)> ByVal windowName As String) As Int32
    Public Declare Function ShowWindow Lib "coredll.dll" (ByVal hWnd As Int32, ByVal nCmdShow As Int32) As Int32
    Public Declare Function EnableWindow Lib "coredll.dll" (ByVal hWnd As Int32, ByVal bEnable As Boolean) As Int32

#Region "Form-Load"
    Private Sub frmInfo_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim lngWindowHandle As Int32
        Try
            Dim strWindowsClassName As String = "HHTaskBar"
            ' A Nothing title lets FindWindow match by class name only.
            Dim strWindowTitle As String = Nothing

            'TaskleisteAusblenden
            lngWindowHandle = FindWindow(strWindowsClassName, strWindowTitle)
            EnableWindow(lngWindowHandle, False)
            ' nCmdShow 0 hides the window; EnableWindow False already blocks its input.
            ShowWindow(lngWindowHandle, 0)

        Catch ex As Exception

            ' Any failure reports the message and exits the application.
            MsgBox("Fehler in frmInfo(Load): " & vbCrLf & "Error:" & vbCrLf & ex.Message(), MsgBoxStyle.Critical, "Programmstart")
            Application.Exit()
        End Try
        txtVersion.Text = strVersionGC
        txtStand.Text = strStandGC

        ' Focus on btnMenu is needed because the key handler below listens only to that button.
        btnMenu.Focus()
    End Sub

#End Region

#Region "Menü - Click"
    Private Sub btnMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMenu.Click

        ' The shared intFensterG is set before closing; the key handler does the same.
        intFensterG = intFrmMEGC

        Me.Close()
    End Sub
#End Region

#Region "Menü - Enter"
    Private Sub frmInfo_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles btnMenu.KeyUp

        Select Case e.KeyCode

            Case Keys.Enter

                'zum Menü
                intFensterG = intFrmMEGC
                Me.Close()

            Case Keys.Escape

                ' Zurück zum Menü
                intFensterG = intFrmMEGC
                Me.Close()
        End Select
    End Sub
#End Region

End Class
