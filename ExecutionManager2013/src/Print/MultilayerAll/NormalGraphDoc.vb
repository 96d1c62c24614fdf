' Prints MultilayerAll graphs one data set per page, with the page-number font and visibility read
' from user settings and the list count passed to the base document.
Imports TELVOTOR.LanriVik.Printing
Imports ExecutionManager2013.Graph.MultilayerAll

Namespace Print.MultilayerAll
    Public Class NormalGraphDoc
        Inherits SuperPrintDocument

        Private m_graphDataSets As List(Of MultilayerDataSetAll)

        Public Sub New(ByVal gdss As List(Of MultilayerDataSetAll))
            MyBase.New(gdss.Count)

            m_graphDataSets = gdss

            Dim us As UserSetting = UserSetting.GetObject(True)
            MyBase.SetPageNoStyle(us.グラフ_フォント_ヘッダー, Color.Black, HeaderAlign.Right, False, "{0}/{1}")
            MyBase.DrawPageNo = us.印刷_総括表_グラフ_ページ番号描画
        End Sub

        Protected Overrides Sub OnPrintPage(ByVal e As System.Drawing.Printing.PrintPageEventArgs)
            MyBase.OnPrintPage(e)

            If Not m_abortPrint Then
                Dim graph As New MultilayerDataGraphAll
                ' Drawing runs only while m_abortPrint is False after the base call, and page N
                ' renders set N across the margin bounds.
                graph.Render(e.Graphics, e.MarginBounds, m_graphDataSets(MyBase.CurrentPage), True)
            End If

        End Sub

    End Class
End Namespace
