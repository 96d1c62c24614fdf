' Builds the header lines for the multilayer summary from the first pile's site record. Each line
' is a resource-message label followed by the site's value.
Namespace Graph.MultilayerAll
    Public Class MultilayerHeaderDataSetAll
        Public 現場 As String
        Public 担当 As String
        Public 機械名 As String
        Public Sub New()
        End Sub

        ''' <summary>
        ''' If 開始日 does not parse, the stored text is returned as it is instead of a formatted date.
        ''' </summary>
        Private Shared Function GenDateTimeStr(ByVal p As Pile) As Object
            Dim gRm As ResMessage = ResMessage.GetObject()
            Dim gUs As UserSetting = UserSetting.GetObject(True)

            Dim t As Date
            ' When parsing fails, the raw 開始日 text is returned. When it succeeds, the result is a
            ' formatted String, since both paths return through Object.
            If Not Date.TryParse(p.開始日, t) Then Return p.開始日
            ' The date pattern is read from the resource message "グラフ_日付" and applied with the
            ' current culture.
            Return t.ToString(gRm.GetMessage("グラフ_日付"), System.Globalization.CultureInfo.CurrentCulture)
        End Function

        ''' <summary>
        ''' pars must not be empty, and pars(0).Pile.現場 must be set. for_print does not change the
        ''' result.
        ''' </summary>
        Public Shared Function CreateFromMemory(pars As List(Of PileAndResults), for_print As Boolean) As MultilayerHeaderDataSetAll
            Dim dataset As New MultilayerHeaderDataSetAll

            Dim gRm As ResMessage = ResMessage.GetObject()
            Dim gUs As UserSetting = UserSetting.GetObject(True)

            ' In VB, + between strings treats a Nothing value as empty, so a missing name leaves
            ' only the label.
            dataset.現場 = gRm.GetMessage("グラフ_現場名") + pars(0).Pile.現場.現場名
            dataset.担当 = gRm.GetMessage("グラフ_担当者名") + pars(0).Pile.現場.担当者名
            dataset.機械名 = gRm.GetMessage("グラフ_機種名") + pars(0).Pile.現場.機種名


            Return dataset
        End Function

    End Class
End Namespace
