Imports System.Drawing.Printing
Imports System.Reflection
Imports System.Threading
Imports GrapeCity.Win.ElTabelleSheet

''' <summary>テストの下ごしらえ：STA スレッド、利用者の操作、印刷の一巡。</summary>
Friend Module 手順

    ' クリップボードとメッセージボックスは STA スレッドで動かす
    Public Sub STAで(ByVal a As Action)
        ' Runs the action on a new STA thread and blocks until it ends. Any exception is caught
        ' there and thrown again on the calling thread, wrapped with the original as inner
        ' exception, so failed assertions still fail the test.
        Dim err As Exception = Nothing
        Dim t As New Thread(Sub()
                                Try
                                    a()
                                Catch ex As Exception
                                    err = ex
                                End Try
                            End Sub)
        t.SetApartmentState(ApartmentState.STA)
        t.Start()
        t.Join()
        If err IsNot Nothing Then Throw New Exception(err.Message, err)
    End Sub

    ' コントロール自身の処理（OnKeyDown など）を呼び、利用者の操作を起こす
    Public Sub 呼ぶ(ByVal c As Object, ByVal name As String, ByVal e As Object)
        ' Calls a non-public instance method by name through reflection, so protected handlers
        ' such as OnKeyDown run as if the user acted.
        c.GetType().GetMethod(name, BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(c, {e})
    End Sub

    Public Sub キー(ByVal s As Sheet, ByVal k As Keys)
        呼ぶ(s, "OnKeyDown", New KeyEventArgs(k))
    End Sub

    ' 列(c) × 行(r) の表。各セルは "c,r"
    Public Function 表(ByVal cols As Integer, ByVal rows As Integer) As Sheet
        ' The fixed 600×400 size gives the control a real layout. Cell (c, r) holds "c,r", so in
        ' 表(3,3) cell (2,1) reads "2,1".
        Dim s As New Sheet() With {.Size = New Size(600, 400), .MaxColumns = cols, .MaxRows = rows}
        For r As Integer = 0 To rows - 1
            For c As Integer = 0 To cols - 1
                s(c, r).Text = c & "," & r
            Next
        Next
        Return s
    End Function

    ' 次に出るメッセージボックスに answer で答える
    Public Sub 次のメッセージに答える(ByVal answer As DialogResult)
        ' A Windows Forms timer ticks every 50 ms on the calling thread, including while a modal
        ' box runs its message loop. It must therefore be started before the call that opens the
        ' box.
        Dim t As New System.Windows.Forms.Timer() With {.Interval = 50}
        AddHandler t.Tick, Sub()
                               For Each f As Form In Application.OpenForms
                                   If f.Modal AndAlso f.Visible Then
                                       ' Stopping first and setting DialogResult on the first
                                       ' visible modal form closes that one box, so each call
                                       ' answers exactly one message.
                                       t.Stop()
                                       f.DialogResult = answer
                                       Exit For
                                   End If
                               Next
                           End Sub
        t.Start()
    End Sub

    ''' <summary>
    ''' 印刷ジョブを一巡させ、各ページをビットマップに描く（PrintDocument.Print と同じ順に
    ''' BeginPrint・PrintPage・EndPrint を起こす。Mono の Print はプリンターが無いと用紙を問えない）。
    ''' 用紙 850×1100、余白 100（1/100 インチ）。
    ''' </summary>
    Public Function 印刷(ByVal doc As PrintDocument, Optional ByVal ps As PageSettings = Nothing) As List(Of Bitmap)
        Dim pages As New List(Of Bitmap)
        ' When no settings are given, a default PageSettings object is used for every page.
        If ps Is Nothing Then ps = New PageSettings()
        Dim t As Type = GetType(PrintDocument)
        Dim f As BindingFlags = BindingFlags.Instance Or BindingFlags.NonPublic
        Dim pe As New PrintEventArgs()
        ' The begin, page and end handlers are protected, so they are invoked through reflection
        ' in the same order as a real print job. A cancelled begin yields no pages.
        t.GetMethod("OnBeginPrint", f).Invoke(doc, {pe})
        Dim more As Boolean = Not pe.Cancel
        ' The 50-page limit stops the loop if a document never clears HasMorePages.
        While more AndAlso pages.Count < 50
            Dim b As New Bitmap(850, 1100)
            Using g As Graphics = Graphics.FromImage(b)
                g.Clear(Color.White)
                g.PageUnit = GraphicsUnit.Display
                ' The margin bounds are the 850×1100 sheet less 100 on every side, giving 650×900
                ' at (100,100).
                Dim e As New PrintPageEventArgs(g, New Rectangle(100, 100, 650, 900), New Rectangle(0, 0, 850, 1100), ps)
                t.GetMethod("OnPrintPage", f).Invoke(doc, {e})
                ' A page cancelled by the document is not added, and printing stops.
                If e.Cancel Then Exit While
                more = e.HasMorePages
            End Using
            pages.Add(b)
        End While
        ' End is raised even when no page was printed, so the document can reset its state for the
        ' next job.
        t.GetMethod("OnEndPrint", f).Invoke(doc, {New PrintEventArgs()})
        Return pages
    End Function

    ' 矩形の中に白以外の点があるか
    Public Function 描いてある(ByVal b As Bitmap, ByVal r As Rectangle) As Boolean
        ' The rectangle is clipped to the bitmap, so any part outside it is ignored. The check
        ' returns True at the first non-white pixel and False for an empty area.
        For y As Integer = Math.Max(0, r.Top) To Math.Min(b.Height, r.Bottom) - 1
            For x As Integer = Math.Max(0, r.Left) To Math.Min(b.Width, r.Right) - 1
                If b.GetPixel(x, y).ToArgb() <> Color.White.ToArgb() Then Return True
            Next
        Next
        Return False
    End Function
End Module
