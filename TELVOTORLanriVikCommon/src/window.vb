''' <summary>
''' Removes the close command from a form's system menu through Win32 calls.
''' </summary>
Public NotInheritable Class Window

    Public Shared Sub DisableCloseButton(ByVal f As System.Windows.Forms.Form)
        Win32.RemoveMenu(Win32.GetSystemMenu(f.Handle, 0), Win32.SC_CLOSE, Win32.MF_BYCOMMAND)
    End Sub

End Class
