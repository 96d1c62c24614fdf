''' <summary>
''' NC2機器独自データレコード
''' </summary>
Public NotInheritable Class NC2DataRecord
   Implements ICloneable

   ''' <summary>
   ''' Item indices that Parse matches against the Index of each NC2Setting item. The order and
   ''' widths actually used come from the setting's item list, not from these constants.
   ''' </summary>
   Private Const ITEM_号棟 As Integer = 0           ' 号棟  0     9
   Private Const ITEM_杭番 As Integer = 1           ' 杭番  1     9
   Private Const ITEM_日付 As Integer = 2           ' 日付  2     6
   Private Const ITEM_時刻 As Integer = 3           ' 時刻  3     6
   Private Const ITEM_深度 As Integer = 4           ' 深度  4     7
   Private Const ITEM_フィード速度 As Integer = 5   ' ﾌｨｰﾄﾞ速度  5     5
   Private Const ITEM_瞬時流量 As Integer = 6       ' 瞬時流量  6     5
   Private Const ITEM_積算流量 As Integer = 7       ' 積算流量  7     9
   Private Const ITEM_回転数 As Integer = 8         ' 回転数  8     9
   Private Const ITEM_積算回転数 As Integer = 9     ' 積算回転数  9     9
   Private Const ITEM_回転トルク As Integer = 10     ' 回転ﾄﾙｸ  10    4
   Private Const ITEM_圧入力 As Integer = 11         ' 圧入力  11    4

   ''' <summary>
   ''' Decimal places kept after each numeric field is scaled.
   ''' </summary>
   Private Const RNDPLACE_深度 As Integer = 2
   Private Const RNDPLACE_フィード速度 As Integer = 0
   Private Const RNDPLACE_瞬時流量 As Integer = 0
   Private Const RNDPLACE_積算流量 As Integer = 0
   Private Const RNDPLACE_回転数 As Integer = 0
   Private Const RNDPLACE_積算回転数 As Integer = 0
   Private Const RNDPLACE_回転トルク As Integer = 2
   Private Const RNDPLACE_圧入力 As Integer = 2

   ''' <summary>
   ''' Scale factors applied to the raw text: depth, torque and press-in force are stored in
   ''' hundredths, so raw 1234 becomes 12.34.
   ''' </summary>
   Private Const COEF_深度 As Decimal = 0.01D
   Private Const COEF_フィード速度 As Decimal = 1D
   Private Const COEF_瞬時流量 As Decimal = 1D
   Private Const COEF_積算流量 As Decimal = 1D
   Private Const COEF_回転数 As Decimal = 1D
   Private Const COEF_積算回転数 As Decimal = 1D
   Private Const COEF_回転トルク As Decimal = 0.01D
   Private Const COEF_圧入力 As Decimal = 0.01D

   Private m_号棟 As String
   Private m_杭番 As String
   Private m_日付 As String
   Private m_時刻 As String
   Private m_深度 As Decimal
   Private m_フィード速度 As Decimal
   Private m_瞬時流量 As Decimal
   Private m_積算流量 As Decimal
   Private m_回転数 As Decimal
   Private m_積算回転数 As Decimal
   Private m_回転トルク As Decimal
   Private m_圧入力 As Decimal

   Private m_lastError As String = ""          ' 最終エラー

   ''' <summary>
   ''' Text fields start empty and Decimal fields at zero (Nothing), and that is what any item not
   ''' parsed reads as.
   ''' </summary>
   Public Sub New()
      m_号棟 = ""
      m_杭番 = ""
      m_日付 = ""
      m_時刻 = ""
      m_深度 = Nothing
      m_フィード速度 = Nothing
      m_瞬時流量 = Nothing
      m_積算流量 = Nothing
      m_回転数 = Nothing
      m_積算回転数 = Nothing
      m_回転トルク = Nothing
      m_圧入力 = Nothing
   End Sub
   ''' <summary>
   ''' 生の号棟を得る
   ''' </summary>
   Public ReadOnly Property 号棟() As String
      Get
         ' Normalises the raw text as an integer, so "000000012" becomes "12". Text that is not a
         ' valid integer yields "0".
         Dim w As Integer = Nothing
         Integer.TryParse(m_号棟, w)
         Return CStr(w)
      End Get
   End Property
   ''' <summary>
   ''' 生の杭番を得る
   ''' </summary>
   Public ReadOnly Property 杭番() As String
      Get
         ' Same integer normalisation as 号棟.
         Dim w As Integer = Nothing
         Integer.TryParse(m_杭番, w)
         Return CStr(w)
      End Get
   End Property
   Public ReadOnly Property 日付() As String
      Get
         ' Holds the text produced by DataTypeChecker.yyMMdd, not the raw characters.
         Return m_日付
      End Get
   End Property
   Public Property 時刻() As String
      Get
         Return m_時刻
      End Get
      Set(ByVal value As String)
         m_時刻 = value
      End Set
   End Property
   Public Property 深度() As Decimal
      Get
         Return m_深度
      End Get
      Set(ByVal value As Decimal)
         m_深度 = value
      End Set
   End Property

   ''' <summary>
   ''' フィード速度
   ''' </summary>
   Public Property フィード速度() As Decimal
      Get
         Return m_フィード速度
      End Get
      Set(ByVal value As Decimal)
         m_フィード速度 = value
      End Set
   End Property

   Public ReadOnly Property 瞬時流量() As Decimal
      Get
         Return m_瞬時流量
      End Get
   End Property
   Public ReadOnly Property 積算流量() As Decimal
      Get
         Return m_積算流量
      End Get
   End Property
   Public ReadOnly Property 回転数() As Decimal
      Get
         Return m_回転数
      End Get
   End Property
   Public ReadOnly Property 積算回転数() As Decimal
      Get
         Return m_積算回転数
      End Get
   End Property
   Public ReadOnly Property 回転トルク() As Decimal
      Get
         Return m_回転トルク
      End Get
   End Property
   Public ReadOnly Property 圧入力() As Decimal
      Get
         Return m_圧入力
      End Get
   End Property
   ''' <summary>
   ''' 最終エラーを得る
   ''' </summary>
   Public ReadOnly Property LastError() As String
      Get
         Return m_lastError
      End Get
   End Property
   ''' <summary>
   ''' 文字列からNC2DataRecordに変換する
   ''' </summary>
   ''' <param name="s">変換元文字列</param>
   ''' <param name="nc2s">NC2設定</param>
   ''' <param name="lineCount">行数</param>
   Public Function Parse(ByVal s As String, ByVal nc2s As NC2Setting, ByVal lineCount As Integer) As Boolean
      Dim retval As Boolean

      Dim rm As ResMessage = ResMessage.GetObject()
      m_lastError = ""

      ' The string must match the configured total length exactly. The first line reports a
      ' mismatch as a wrong format and later lines as short data; retval is only used on this
      ' path.
      If s.Length <> nc2s.TotalLength Then
         ' データ長が異なる
         If lineCount = 1 Then
            m_lastError = rm.GetMessage("メモリ_データ形式違い")
         Else
            m_lastError = rm.GetMessage("メモリ_データ長不足")
         End If
         retval = False
      Else
         Dim position As Integer = 0
         ' Walks the configured items in order and consumes each item's Length characters from the
         ' current position, so the setting's item order defines the record layout.
         For c As Integer = 0 To nc2s.Items.Count - 1
            Select Case nc2s.Items(c).Index
               Case ITEM_号棟
                  m_号棟 = s.Substring(position, nc2s.Items(c).Length)
                  position += nc2s.Items(c).Length
               Case ITEM_杭番
                  m_杭番 = s.Substring(position, nc2s.Items(c).Length)
                  position += nc2s.Items(c).Length
               Case ITEM_日付
                  ' A bad date or time ends parsing at once with False; fields parsed before it
                  ' stay set.
                  If Not DataTypeChecker.yyMMdd(s.Substring(position, nc2s.Items(c).Length), m_日付) Then
                     ' 日付パースエラー
                     m_lastError = rm.GetMessage("メモリ_日付_不正")
                     Return False
                  End If
                  position += nc2s.Items(c).Length
               Case ITEM_時刻
                  If Not DataTypeChecker.HHmmss(s.Substring(position, nc2s.Items(c).Length), m_時刻) Then
                     ' 時刻パースエラー
                     m_lastError = rm.GetMessage("メモリ_時刻_不正")
                     Return False
                  End If
                  position += nc2s.Items(c).Length
               Case ITEM_深度
                  ' A failed TryParse leaves the field at 0. The value is then scaled and rounded:
                  ' raw "0001234" gives 1234 × 0.01 = 12.34, already at two places.
                  Decimal.TryParse(s.Substring(position, nc2s.Items(c).Length), m_深度)
                  m_深度 *= COEF_深度
                  m_深度 = Math.Round(m_深度, RNDPLACE_深度)
                  position += nc2s.Items(c).Length
               Case ITEM_フィード速度
                  ' Coefficient 1 and zero places round the value to a whole number with
                  ' Math.Round's default to-even rule, so "12.5" becomes 12.
                  Decimal.TryParse(s.Substring(position, nc2s.Items(c).Length), m_フィード速度)
                  m_フィード速度 *= COEF_フィード速度
                  m_フィード速度 = Math.Round(m_フィード速度, RNDPLACE_フィード速度)
                  position += nc2s.Items(c).Length
               Case ITEM_瞬時流量
                  Decimal.TryParse(s.Substring(position, nc2s.Items(c).Length), m_瞬時流量)
                  m_瞬時流量 *= COEF_瞬時流量
                  m_瞬時流量 = Math.Round(m_瞬時流量, RNDPLACE_瞬時流量)
                  position += nc2s.Items(c).Length
               Case ITEM_積算流量
                  Decimal.TryParse(s.Substring(position, nc2s.Items(c).Length), m_積算流量)
                  m_積算流量 *= COEF_積算流量
                  m_積算流量 = Math.Round(m_積算流量, RNDPLACE_積算流量)
                  position += nc2s.Items(c).Length
               Case ITEM_回転数
                  Decimal.TryParse(s.Substring(position, nc2s.Items(c).Length), m_回転数)
                  m_回転数 *= COEF_回転数
                  m_回転数 = Math.Round(m_回転数, RNDPLACE_回転数)
                  position += nc2s.Items(c).Length
               Case ITEM_積算回転数
                  Decimal.TryParse(s.Substring(position, nc2s.Items(c).Length), m_積算回転数)
                  m_積算回転数 *= COEF_積算回転数
                  m_積算回転数 = Math.Round(m_積算回転数, RNDPLACE_積算回転数)
                  position += nc2s.Items(c).Length
               Case ITEM_回転トルク
                  ' Same scaling as depth: raw "0150" becomes 1.50.
                  Decimal.TryParse(s.Substring(position, nc2s.Items(c).Length), m_回転トルク)
                  m_回転トルク *= COEF_回転トルク
                  m_回転トルク = Math.Round(m_回転トルク, RNDPLACE_回転トルク)
                  position += nc2s.Items(c).Length
               Case ITEM_圧入力
                  Decimal.TryParse(s.Substring(position, nc2s.Items(c).Length), m_圧入力)
                  m_圧入力 *= COEF_圧入力
                  m_圧入力 = Math.Round(m_圧入力, RNDPLACE_圧入力)
                  position += nc2s.Items(c).Length
            End Select
         Next
         Return True
      End If

      Return retval
   End Function
   ''' <summary>
   ''' クローン
   ''' </summary>
   Public Function Clone() As Object Implements ICloneable.Clone
      ' Copies every field except the error text, so the copy starts with an empty LastError; this
      ' record's LastError is cleared as well.
      m_lastError = ""

      Return New NC2DataRecord() With {.m_日付 = Me.m_日付, _
                                       .m_時刻 = Me.m_時刻, _
                                       .m_号棟 = Me.m_号棟, _
                                       .m_杭番 = Me.m_杭番, _
                                       .m_深度 = Me.m_深度, _
                                       .m_フィード速度 = Me.m_フィード速度, _
                                       .m_瞬時流量 = Me.m_瞬時流量, _
                                       .m_積算流量 = Me.m_積算流量, _
                                       .m_回転数 = Me.m_回転数, _
                                       .m_積算回転数 = Me.m_積算回転数, _
                                       .m_回転トルク = Me.m_回転トルク, _
                                       .m_圧入力 = Me.m_圧入力}
   End Function
End Class
