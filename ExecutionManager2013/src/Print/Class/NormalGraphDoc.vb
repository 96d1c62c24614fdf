' Prints a list of graph data sets: the base class runs each page first, then the data set at its
' current page index is rendered into the page's margin bounds.
Imports TELVOTOR.LanriVik.Printing
Imports System.Drawing
Imports System.Drawing.Printing

Namespace Print.Class
    Public Class NormalGraphDoc
        Inherits SuperPrintDocument

        Private m_graphDataSets As List(Of ExecutionManager2013.Graph.[Class].ClassDataSet)

        Public Sub New(ByVal gdss As List(Of ExecutionManager2013.Graph.[Class].ClassDataSet))
            ' The set count goes to the base class, and CurrentPage later indexes this list, so it
            ' must stay below that count.
            MyBase.New(gdss.Count)
            m_graphDataSets = gdss
            Dim us As UserSetting = UserSetting.GetObject(True)
            MyBase.SetPageNoStyle(us.グラフ_フォント_ヘッダー, Color.Black, HeaderAlign.Right, False, "{0}/{1}")
            MyBase.DrawPageNo = us.印刷_階層_グラフ_ページ番号描画
        End Sub

        Protected Overrides Sub OnPrintPage(ByVal e As System.Drawing.Printing.PrintPageEventArgs)
            MyBase.OnPrintPage(e)
            If m_abortPrint Then Return
            Dim cdg As New ExecutionManager2013.Graph.[Class].ClassDataGraph
            cdg.Render(e.Graphics, e.MarginBounds, m_graphDataSets(MyBase.CurrentPage), True)
        End Sub
    End Class
End Namespace
