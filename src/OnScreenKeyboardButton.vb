Namespace Global.RenleTro
    ''' <summary>
    ''' A button that puts the focus on FocusControl and starts the system's on-screen keyboard.
    ''' </summary>
    Public Class OnScreenKeyboardButton
        Inherits Button

        Public Property FocusControl As Control

        Protected Overrides Sub OnClick(e As EventArgs)
            MyBase.OnClick(e)
            If FocusControl IsNot Nothing Then FocusControl.Focus()
            Process.Start("osk.exe")
        End Sub
    End Class
End Namespace
