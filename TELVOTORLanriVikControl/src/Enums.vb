''' <summary>
''' 入力制限の種類。同じ項目 (現場No と日付、配合比、住所・現場名など) が画面ごとに別名で
''' 指定されているので、名前は項目に合わせて 5 つの値にまとめる (設計時は 0, 1, 3 の数値でも指定される)。
''' </summary>
Public Enum SuperTextBoxInputLimit
    ''' <summary>制限なし</summary>
    なし = 0
    ''' <summary>
    ''' Every alias carries the same number, so the checks in InputLimitRule only need the
    ''' Japanese-named members. Any member equal to 0 reaches Case Else there and allows every
    ''' character.
    ''' </summary>
    None = 0
    Non = 0
    NoLimit = 0
    [Default] = 0
    All = 0
    Text = 0
    選択 = 0
    FullWidth = 0
    ''' <summary>半角英数記号 (現場No、日付の文字列など)</summary>
    半角英数 = 1
    半角英数字 = 1
    英数 = 1
    HalfNum = 1
    ByteAndSymbol = 1
    [Integer] = 1
    DateString = 1
    DateTimeOnly = 1
    SystemDateTime = 1
    zenkaku = 1
    ''' <summary>全角のみ</summary>
    全角 = 2
    ''' <summary>数値 (数字、符号、小数点)</summary>
    数値 = 3
    Number = 3
    SignNumber = 3
    [Decimal] = 3
    FixedPoint = 3
    HalfNum_Dot = 3
    NumericAll = 3
    kashotai = 3
    ''' <summary>数字のみ</summary>
    数字のみ = 4
    NumberOnly = 4
    NumericOnly = 4
End Enum

''' <summary>NumberTextBox の奇数・偶数固定。呼出し側は固定なしだけを使う。</summary>
Public Enum NumberTextBoxOddOrEven
    ''' <summary>
    ''' Only the value 0 exists. NumberTextBox just stores it in FixOddOrEven.
    ''' </summary>
    None = 0
    なし = 0
    Neither = 0
    Non = 0
    NoFix = 0
    All = 0
End Enum

''' <summary>SuperPanel / SuperLabel のグラデーションの向き</summary>
Public Enum ExtGradientMode
    ''' <summary>
    ''' GradientPainter treats Vertical180 and RightToLeft as reversed linear modes and Circle and
    ''' Bounds as path gradients. None disables painting.
    ''' </summary>
    None = 0
    Vertical = 1
    Horizontal = 2
    Vertical180 = 3
    Circle = 4
    Bounds = 5
    DownRight = 6
    RightToLeft = 7
End Enum
