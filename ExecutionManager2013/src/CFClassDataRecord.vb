' Holds one CF card record of per-pile values and 27 section entries and fills it from a
' comma-separated line. Parse reads fields strictly by position and scales the flow values by a
' decimal-shift setting. It reports failure through its return value and LastError.
Option Explicit On

Imports TELVOTOR.LanriVik.Common

''' <summary>
''' CFカードデータ
''' </summary>
Public Class CFClassDataRecord
  Private m_lastError As String = ""
  ''' <summary>最後に発生したエラー内容</summary>
  Public ReadOnly Property LastError() As String
    Get
      Return m_lastError
    End Get
  End Property


  ''' <summary>日付</summary>
  Public 日付 As String = ""
  ''' <summary>時間</summary>
  Public 時間 As String = ""
  ''' <summary>号棟</summary>
  Public 号棟 As String = ""
  ''' <summary>杭番</summary>
  Public 杭番 As String = ""
  ''' <summary>添加量</summary>
  ''' <remarks>↓ここから 杭毎項目</remarks>
  Public 添加量 As Decimal = 0
  ''' <summary>杭径</summary>
  Public 杭径 As Decimal = 0
  ''' <summary>空掘深度</summary>
  ''' <remarks>↑ここまで 杭毎項目</remarks>
  Public 空掘深度 As Decimal = 0
  ''' <summary>階層流量</summary>
  ''' <remarks>↓ここから 階層項目</remarks>
  Public 階層流量 As Decimal = 0
  ''' <summary>階層羽根切</summary>
  ''' <remarks>↑ここまで 階層項目</remarks>
  Public 階層羽根切 As Decimal = 0

  ''' <summary>
  ''' 区間深度
  ''' </summary>
  ''' <remarks></remarks>
  Public 区間深度(26) As Decimal


  ''' <summary>
  ''' 区間流量
  ''' </summary>
  ''' <remarks></remarks>
  Public 区間流量(26) As Decimal

  ''' <summary>
  ''' 流量
  ''' </summary>
  ''' <remarks></remarks>
  Public 流量(26) As Decimal

  ''' <summary>
  ''' 区間羽根
  ''' </summary>
  ''' <remarks></remarks>
  Public 区間羽根(26) As Decimal

  ''' <summary>
  ''' 羽根切回数
  ''' </summary>
  ''' <remarks></remarks>
  Public 羽根切回数(26) As Decimal
  ''' <summary>
  ''' 貫入速度
  ''' </summary>
  ''' <remarks></remarks>
  Public 貫入速度(26) As Decimal

  ''' <summary>
  ''' 流量判定
  ''' </summary>
  ''' <remarks></remarks>
  Public 流量判定(26) As Integer

  ''' <summary>
  ''' 羽根切判定
  ''' </summary>
  ''' <remarks></remarks>
  Public 羽根切判定(26) As Integer

  ''' <summary>
  ''' 文字列を処理して、抽出できる情報を抽出する
  ''' </summary>
  ''' <param name="s">一行情報（文字列）</param>
  ''' <returns>成功したか</returns>
  ''' <remarks></remarks>
  Public Function Parse(ByVal s As String) As Boolean
    ' A full line needs 225 fields: 4 text fields, 5 per-pile and layer numbers, then 27 sections
    ' of 8 values. A shorter line raises an index error caught below, and fields read before it
    ' are already overwritten.
    Dim slist() As String = s.Split(New Char() {","c})
    Dim res As ResMessage = ResMessage.GetObject()
    Dim us As UserSetting = UserSetting.GetObject(True)
    Dim coef As Decimal
    ' coef is 10 raised to the configured shift, e.g. a shift of 2 gives 100 and a raw flow of
    ' 1234 becomes 12.34. Only 区間流量, 流量 and 階層流量 are divided; other values stay raw.
    coef = CType(Math.Pow(10, us.階層データ_実施流量_小数点位置調整), Decimal)
    m_lastError = ""

    If slist.Length = 0 Then
      m_lastError = res.GetMessage("CF_項目不足")
      Return False
    End If

    Try
      Dim ii As Integer = 0
      日付 = StringProcessor.RemoveQuote(slist(ii)).Trim()
      ii += 1
      時間 = StringProcessor.RemoveQuote(slist(ii)).Trim()
      ii += 1
      号棟 = StringProcessor.RemoveQuote(slist(ii)).Trim()
      ii += 1
      杭番 = StringProcessor.RemoveQuote(slist(ii)).Trim()
      ii += 1
      ' A number that does not parse leaves the field at 0 rather than failing the line.
      Decimal.TryParse(StringProcessor.RemoveQuote(slist(ii)), 添加量)
      ii += 1
      Decimal.TryParse(StringProcessor.RemoveQuote(slist(ii)), 杭径)
      ii += 1
      Decimal.TryParse(StringProcessor.RemoveQuote(slist(ii)), 空掘深度)
      ii += 1
      Decimal.TryParse(StringProcessor.RemoveQuote(slist(ii)), 階層流量)
      ii += 1
      Decimal.TryParse(StringProcessor.RemoveQuote(slist(ii)), 階層羽根切)
      ii += 1


      ' Arrays declared with upper bound 26 hold 27 entries, so i runs 0 to 26, and each pass uses
      ' 8 consecutive fields in this fixed order.
      For i As Integer = 0 To 26
        Decimal.TryParse(StringProcessor.RemoveQuote(slist(ii)), 区間深度(i))
        ii += 1
        Decimal.TryParse(StringProcessor.RemoveQuote(slist(ii)), 区間流量(i))
        ii += 1
        Decimal.TryParse(StringProcessor.RemoveQuote(slist(ii)), 流量(i))
        ii += 1
        Decimal.TryParse(StringProcessor.RemoveQuote(slist(ii)), 区間羽根(i))
        ii += 1
        Decimal.TryParse(StringProcessor.RemoveQuote(slist(ii)), 羽根切回数(i))
        ii += 1
        Decimal.TryParse(StringProcessor.RemoveQuote(slist(ii)), 貫入速度(i))
        ii += 1
        ' 流量判定 and 羽根切判定 are Integer arrays. With Option Strict off, VB passes a temporary Decimal
        ' and converts the parsed value back into the element, rounding any fraction.
        Decimal.TryParse(StringProcessor.RemoveQuote(slist(ii)), 流量判定(i))
        ii += 1
        Decimal.TryParse(StringProcessor.RemoveQuote(slist(ii)), 羽根切判定(i))
        ii += 1


        区間流量(i) = 区間流量(i) / coef
        流量(i) = 流量(i) / coef

      Next


      階層流量 = 階層流量 / coef
    Catch ex As Exception
      ' The exception text is formatted into the resource message, so the caller sees why the line
      ' was rejected.
      m_lastError = String.Format(res.GetMessage("CF_異常データ"), ex.Message)
      Return False
    End Try

    Return True
  End Function

End Class
