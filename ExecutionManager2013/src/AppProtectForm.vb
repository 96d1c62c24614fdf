''' <summary>
''' Collects a license key typed across eight text boxes and compares it with a serial generated
''' from a fixed seed. On a match it records the license and closes; LicenseOK then reports success
''' to the caller. When a box reaches four characters, focus moves to the next box, and from the
''' last box to the OK button.
''' </summary>
Public Class AppProtectForm
    ''' <summary>
    ''' Starts False and is set True only by btn_OK_Click when the key matches.
    ''' </summary>
    Private m_licenseOK As Boolean = False
    Private m_licenseSeed As String = "09012345678"

    Public ReadOnly Property LicenseOK() As Boolean
        Get
            Return m_licenseOK
        End Get
    End Property

    Private Function genSerialKey() As String
        Dim seed As String = m_licenseSeed
        Return App.GetObject().License.GenSerial(seed)
    End Function

    Private Sub btn_OK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_OK.Click
        Dim resMsg As ResMessage = ResMessage.GetObject()
        ' Boxes are joined in order with no separator, so the whole key is compared as one string.
        Dim userKeys As String = txt_Key1.Text & txt_Key2.Text & txt_Key3.Text & txt_Key4.Text & txt_Key5.Text & txt_Key6.Text & txt_Key7.Text & txt_Key8.Text

        If userKeys = genSerialKey() Then
            m_licenseOK = True
            App.GetObject().License.StoreLicense()
            Me.Close()
        Else
            TELVOTOR.LanriVik.Control.ExtMessageBox.Show(resMsg.GetMessage("ライセンスキーエラー"), Nothing, MessageBoxButtons.OK, MessageBoxIcon.Hand)
        End If
    End Sub

    Private Sub txt_Key_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        If e.KeyCode = Keys.Enter Then
            ' btn_OK_Click ignores its arguments, so passing Nothing is harmless.
            btn_OK_Click(Nothing, Nothing)
        End If
    End Sub

    Private Sub frm_Protect_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        txt_Key1.Focus()
    End Sub

    Private Sub txt_Key1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txt_Key8.TextChanged, txt_Key7.TextChanged, txt_Key6.TextChanged, txt_Key5.TextChanged, txt_Key4.TextChanged, txt_Key3.TextChanged, txt_Key2.TextChanged, txt_Key1.TextChanged
        Dim txt As TextBox = sender

        ' The array has nine slots, the eight boxes in order followed by the OK button.
        Dim nextTab(8) As Control
        nextTab(0) = txt_Key1
        nextTab(1) = txt_Key2
        nextTab(2) = txt_Key3
        nextTab(3) = txt_Key4
        nextTab(4) = txt_Key5
        nextTab(5) = txt_Key6
        nextTab(6) = txt_Key7
        nextTab(7) = txt_Key8
        nextTab(8) = btn_OK

        ' The move happens only at exactly four characters; a longer paste does not move focus.
        If (txt.Text.Length = 4) Then
            Dim nextCtrl As Control = Nothing
            ' Stopping at the second-to-last slot keeps i + 1 in range; for example, txt_Key8 at
            ' index 7 yields btn_OK.
            For i As Integer = 0 To nextTab.Length - 2
                If (sender Is nextTab(i)) Then
                    nextCtrl = nextTab(i + 1)
                    Exit For
                End If
            Next
            If (Not nextCtrl Is Nothing) Then nextCtrl.Focus()
        End If
    End Sub

End Class
