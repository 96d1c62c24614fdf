''' <summary>
''' Four process steps numbered 0 to 3; an unset variable defaults to 貫入.
''' </summary>
Public Enum 多層工程
    貫入
    WR引抜
    WR貫入
    引抜
End Enum
