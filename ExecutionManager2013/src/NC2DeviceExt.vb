' Creates an NC2 device on a named port and, right after the base constructor, applies the serial
' settings stored in the user settings, so callers get an already configured device.
Imports NC2IO

''' <summary>
''' NC2Deviceを拡張したもの
''' </summary>
''' <remarks>各設定をコンストラクタ内部で反映することが異なる</remarks>
Public Class NC2DeviceExt
   Inherits NC2Device
   ''' <param name="port">ポート名</param>
   Public Sub New(ByVal port As String)
      MyBase.New(port)
      Dim u As UserSetting = UserSetting.GetObject(True)
      Me.BaudRate = u.NC2IO_BaudRate
      Me.DtrEnable = u.NC2IO_DTREnable
      Me.RtsEnable = u.NC2IO_RTSEnable

      Me.Parity = u.NC2IO_Parity
      Me.StopBits = u.NC2IO_StopBits
      Me.Handshake = u.NC2IO_Handshake
      Me.ParityReplace = CByte(u.NC2IO_ParityReplace)
      Me.ReceivedBytesThreshold = u.NC2IO_ReceivedBytesThreshold
   End Sub
End Class
