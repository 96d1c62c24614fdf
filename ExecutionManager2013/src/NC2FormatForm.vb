' Erases the memory of a card reached through a serial-port device, once the user confirms. The
' click handler opens the port, checks that a card is inserted, then powers and locks it, warns if
' the battery is low, and clears memory block by block up to the card's last address. It then
' writes six zero characters at address 0. The progress bar counts each block plus that final
' write. Any exception is shown in a message box and closes the port, and the form closes itself
' at the end whatever the outcome.
Imports NC2IO
Imports EMData

Public Class NC2FormatForm
    Private Sub btn_フォーマット_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_フォーマット.Click
        '■リソースマネージャ
        Dim rm As ResMessage = ResMessage.GetObject()
        Dim user As UserSetting = UserSetting.GetObject(True)
        '■お約束
        Me.Enabled = False

        Me.lbl_Msg.Text = ""
        Me.prg_Main.Visible = True
        Me.prg_Main.Minimum = 0
        ' Placeholder range until the real block count is known after the card is read.
        Me.prg_Main.Maximum = 1
        Me.prg_Main.Value = 0

        If TELVOTOR.LanriVik.Control.ExtMessageBox.Show(rm.GetMessage("メモリ_初期化確認"), Nothing, MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation) = Windows.Forms.DialogResult.Yes Then

            Dim dev As New NC2DeviceExt(user.SerialPort)
            Try
                '■シリアルオープン
                If dev.IsOpen = False Then
                    dev.Open()

                    If NC2Command.CheckCardInserted(dev) Then                                       '■カード挿*mを確認
                        If NC2Command.CardPowerOn(dev) Then                                    '■カードにパワーを供給します
                            Try
                                If NC2Command.CardLock(dev) Then                                    '■カードロック
                                    If NC2Command.CheckBattery(dev) = False Then
                                        '電圧が小さい警告
                                        TELVOTOR.LanriVik.Control.ExtMessageBox.Show(rm.GetMessage("メモリ_電池電圧低い"), Nothing, MessageBoxButtons.OK, MessageBoxIcon.Information)
                                    End If
                                    NC2Command.LEDGreen(dev)                                                '●緑ランプON(D3)
                                    Dim lastadd As Integer = NC2Command.GetLastAddress(dev)
                                    ' Each clear covers 256 * 32 = 8192 addresses.
                                    Dim blockSize As Integer = 256 * 32
                                    ' With a last address of 65535, (65535 + 1) \ 8192 gives 8
                                    ' blocks; the integer division drops any remainder smaller
                                    ' than one block.
                                    Dim blockCount As Integer = CType(lastadd + 1, Integer) \ (blockSize)
                                    ' The extra step accounts for the header write after the loop.
                                    prg_Main.Maximum = blockCount + 1
                                    prg_Main.Value = 0

                                    For i As Integer = 0 To blockCount - 1
                                        ' Lets the disabled form repaint the progress bar between
                                        ' blocks.
                                        Application.DoEvents()
                                        Dim s As Integer = blockSize * i
                                        ' A failed clear throws to the outer Catch, but the inner
                                        ' Finally first powers off and unlocks the card.
                                        If NC2Command.ClearData(dev, s, blockSize) = False Then
                                            Throw New Exception(rm.GetMessage("メモリ_ライトエラー"))
                                        End If
                                        Me.prg_Main.Value += 1
                                    Next

                                    ' Writes the six-character "000000" at address 0 after all
                                    ' blocks are cleared.
                                    If NC2Command.WriteData(dev, "000000", 0, 6) = False Then
                                        Throw New Exception(rm.GetMessage("メモリ_ライトエラー"))
                                    End If
                                    Me.prg_Main.Value += 1
                                    System.Threading.Thread.Sleep(200)

                                    NC2Command.LEDOff(dev)                                                          '●緑ランプOFF(D4)
                                    TELVOTOR.LanriVik.Control.ExtMessageBox.Show(rm.GetMessage("メモリ_初期化完了"), Nothing, MessageBoxButtons.OK, MessageBoxIcon.Information)
                                End If

                            Finally
                                ' Runs once power-on has succeeded, even when locking fails or a
                                ' write throws.
                                NC2Command.CardPowerOff(dev)                                        'カードの電源を切る
                                NC2Command.CardUnlock(dev)                                          'カードロック解除
                            End Try
                        End If

                    Else
                        TELVOTOR.LanriVik.Control.ExtMessageBox.Show(rm.GetMessage("メモリ_カードなし"), Nothing, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    End If
                End If

                dev.Close()

            Catch ex As Exception
                TELVOTOR.LanriVik.Control.ExtMessageBox.Show(ex.Message, Nothing, MessageBoxButtons.OK, MessageBoxIcon.Error)
                ' Closes the port only if the exception left it open.
                If dev.IsOpen Then dev.Close()
            End Try


        End If

        Me.lbl_Msg.Text = ""
        Me.prg_Main.Visible = False
        '■お約束
        Me.Enabled = True
        ' The form closes even when the user declines the confirmation.
        Me.Close()

    End Sub

    ''' <summary>
    ''' The progress bar and message label start hidden and empty until a format runs.
    ''' </summary>
    Private Sub frm_NC2Format_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.lbl_Msg.Text = ""
        Me.prg_Main.Visible = False
    End Sub
End Class
