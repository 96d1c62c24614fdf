' Two WinForms dialogs for a device reached over serial ports. The search form probes each name
' from SerialPort.GetPortNames by opening an NC2DeviceExt and sending red, green and off LED
' commands. The first port that answers all three ends the loop. Once the user confirms it, that
' port is exposed through SelectedPort and the dialog returns OK. m_polling is shared between the
' search loop and the stop button. The memory card form queries the port given to its constructor
' and fills its text boxes.
Imports System.IO.Ports
Imports NC2IO
Imports TELVOTOR.LanriVik.Control

Public Class RS232AutoPortSearchForm
    Private m_polling As Boolean = False
    ''' <summary>
    ''' Stays empty until the user confirms a found port, and is cleared on load and at each search
    ''' start, so read SelectedPort only after DialogResult OK.
    ''' </summary>
    Private m_selectedPort As String = ""
    Public ReadOnly Property SelectedPort() As String
        Get
            Return Me.m_selectedPort
        End Get
    End Property
    Private Sub btn_検索開始_Click(ByVal sender As System.Object, _
                                    ByVal e As System.EventArgs) Handles btn_検索開始.Click
        Dim resMsg As ResMessage = ResMessage.GetObject()
        Me.Cursor = System.Windows.Forms.Cursors.WaitCursor

        Me.btn_検索中止.Enabled = True
        Me.btn_検索開始.Enabled = False
        Me.btn_キャンセル.Enabled = False
        Me.m_polling = True
        Me.m_selectedPort = ""

        Dim detectedPort As String = ""

        ' The shared receive timeout is lowered to 500 so ports that never answer fail quickly.
        ' The saved value is put back after the loop.
        Dim timeout As Integer = NC2Command.ReceiveTimeout
        NC2Command.ReceiveTimeout = 500

        Dim ports As String() = SerialPort.GetPortNames()
        For Each port In ports
            Dim dev As New NC2DeviceExt(port)
            Try
                ' Ports that are already open are skipped and not probed.
                If Not dev.IsOpen() Then
                    dev.Open()
                    ' All three commands must succeed in this order, with 200 ms pauses between
                    ' them. Any False result moves on to the next port without recording this one.
                    If NC2Command.LEDRed(dev) Then
                        Threading.Thread.Sleep(200)
                        If NC2Command.LEDGreen(dev) Then
                            Threading.Thread.Sleep(200)
                            If NC2Command.LEDOff(dev) Then
                                detectedPort = port
                                Me.m_polling = False
                            End If
                        End If
                    End If
                End If
            Catch ex As Exception
                ' An error on one port is shown, and the scan then carries on with the next port.
                ExtMessageBox.Show(ex.Message, Nothing, _
                                    MessageBoxButtons.OK, _
                                    MessageBoxIcon.Error)
            Finally
                ' Closes the port whether probing succeeded, failed or threw.
                If dev.IsOpen() Then
                    dev.Close()
                End If
            End Try
            ' Pumping messages here is what lets the stop button's Click run and clear m_polling.
            ' The loop then ends after the current port.
            System.Windows.Forms.Application.DoEvents()
            If Not Me.m_polling Then
                Exit For
            End If
        Next

        NC2Command.ReceiveTimeout = timeout

        If detectedPort <> "" Then
            Dim msg As String = _
                    String.Format(resMsg.GetMessage("接続ポート検索_発見"), _
                                    detectedPort)
            If ExtMessageBox.Show(msg, Nothing, _
                            MessageBoxButtons.YesNo, _
                            MessageBoxIcon.Information) = System.Windows.Forms.DialogResult.Yes Then
                ' If the user answers No, the form stays open and the buttons are re-enabled, so
                ' the search can be run again.
                Me.m_selectedPort = detectedPort
                Me.DialogResult = System.Windows.Forms.DialogResult.OK
                Me.Close()
            End If
        Else
            ExtMessageBox.Show(resMsg.GetMessage("接続ポート検索_未発見"), Nothing, _
                            MessageBoxButtons.OK, _
                            MessageBoxIcon.Error)
        End If

        Me.btn_検索中止.Enabled = False
        Me.btn_検索開始.Enabled = True
        Me.btn_キャンセル.Enabled = True
        Me.Cursor = System.Windows.Forms.Cursors.Default
    End Sub

    Private Sub btn_検索中止_Click(ByVal sender As System.Object, _
                                    ByVal e As System.EventArgs) Handles btn_検索中止.Click
        Me.m_polling = False
    End Sub

    Private Sub frm_接続ポート検索_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.m_polling = False
        Me.m_selectedPort = ""
        Me.btn_検索中止.Enabled = False
        Me.btn_検索開始.Enabled = True
        Me.btn_キャンセル.Enabled = True
    End Sub
End Class


Public Class RS232MemCardInfoForm 
    Inherits System.Windows.Forms.Form

    Private m_port As String

    Public Sub New(ByVal port As String)
        InitializeComponent()
        Me.m_port = port
    End Sub

    ''' <summary>
    ''' The card queries run in Shown, after the form is already visible under the wait cursor.
    ''' </summary>
    Private Sub frm_メモリカード情報_Shown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
        Dim dev As New NC2DeviceExt(Me.m_port)
        Dim mem As New NC2MemoryCard(dev)

        If mem.CheckCardInserted() Then
            Dim minfo As NC2MemoryInfo = mem.GetCardInfo()
            If Not minfo Is Nothing Then
                ' A kind not listed here leaves the text box unchanged.
                Select Case minfo.MemoryKind
                    Case NC2MemoryInfo.Kind.EEPROM
                        Me.txt_種類.Text = "EEPROM"
                    Case NC2MemoryInfo.Kind.SRAM
                        Me.txt_種類.Text = "SRAM"
                    Case NC2MemoryInfo.Kind.Unknown
                        Me.txt_種類.Text = "Unknown"
                End Select
                Me.txt_容量.Text = minfo.Capacity.ToString() + "[KB]"
            End If
            If mem.BatteryOK Then
                Me.txt_電池電圧.Text = "正常"
            Else
                Me.txt_電池電圧.Text = "不足"
            End If

            Dim pm As ProfileManager = ProfileManager.GetObject()
            ' The remaining space is filled in only when a current profile exists, because the
            ' metre figure needs its setting.
            If Not pm.CurrentProfile Is Nothing Then
                Dim currentSetting As New NC2Setting(pm.CurrentProfile.NC2設定)
                Dim rest As Integer = mem.GetRestCap()
                ' Integer division of the remaining bytes by TotalLength times 21. For example,
                ' rest 42000 with TotalLength 10 gives 42000 \ 210 = 200 metres.
                Dim rest_m As Integer = rest \ (currentSetting.TotalLength * 21)
                Dim u As UnitConverter.Result = UnitConverter.ByteToNaturalRep(rest, 0)
                Me.txt_残容量.Text = u.Value.ToString() + "[" + u.UnitString + "]" + _
                        " (" + rest_m.ToString() + "[m]分)"
            End If

        End If

        Me.Cursor = System.Windows.Forms.Cursors.Default
    End Sub

    Private Sub frm_メモリカード情報_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub
End Class
