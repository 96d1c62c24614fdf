' Builds the localized column titles for the multilayer report's measurement table, one per
' column: depth, penetration speed, slurry output, blade cut count, rotation torque and press-in
' force. The titles come from the ResMessage singleton.
Namespace Graph.Multilayer
Public Class MultilayerColumnHeaderDataSet

    Public Label_深度 As String
    Public Label_貫入速度 As String
    Public Label_スラリー吐出量 As String
    Public Label_羽根切回数 As String
    Public Label_回転トルク As String
    Public Label_圧入力 As String


    Public Shared Function CreateFromMemory(ByVal pile As Pile, _
                                        ByVal exers As List(Of ExecutionResult), _
                                        ByVal multids As List(Of MultilayerData), _
                                        ByVal for_print As Boolean _
                                        ) As MultilayerColumnHeaderDataSet

        Dim rep As New MultilayerColumnHeaderDataSet()
        Dim res_msg As ResMessage = ResMessage.GetObject()
        Dim setting As UserSetting = UserSetting.GetObject(True)

        ' Each title is looked up by its resource key, so changing the wording means editing the
        ' resource text rather than this code.
        rep.Label_深度 = res_msg.GetMessage("グラフ_多層_深度")
        rep.Label_貫入速度 = res_msg.GetMessage("グラフ_多層_貫入速度")
        rep.Label_スラリー吐出量 = res_msg.GetMessage("グラフ_多層_スラリー吐出量")
        rep.Label_羽根切回数 = res_msg.GetMessage("グラフ_多層_羽根切回数")
        rep.Label_回転トルク = res_msg.GetMessage("グラフ_多層_回転トルク")
        rep.Label_圧入力 = res_msg.GetMessage("グラフ_多層_圧入力")

        Return rep
    End Function
End Class
End Namespace
