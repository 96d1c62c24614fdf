''' <summary>
''' Shows each record of the CFCardFile passed to the constructor as one row of the sheet, with
''' columns 0 to 9 holding date, time and eight numeric values as text.
''' </summary>
Public Class ReadDatasListForm

    Private m_cfCardFile As CFCardFile

    Public Sub New(cfc As CFCardFile)
        InitializeComponent()

        m_cfCardFile = cfc

    End Sub
    Private Sub frm_読込データ一覧_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load

        ' When no file was given, the sheet is left untouched.
        If (m_cfCardFile IsNot Nothing) Then
            With Me.sht_読込データ一覧

                ' Redraw stays off while rows are added and is turned back on after the loop.
                .Redraw = False

                .MaxRows = 0
                For Each rec As CFDataRecord In m_cfCardFile.Records

                    Dim int As Integer

                    .MaxRows += 1
                    ' MaxRows grows by one per record and the new last index is filled, so the
                    ' third record sets MaxRows to 3 and fills row 2.
                    int = .MaxRows - 1
                    .InsertRow(int, 1)

                    .Item(0, int).Text = rec.日付
                    .Item(1, int).Text = rec.時刻
                    .Item(2, int).Text = rec.深度.ToString
                    .Item(3, int).Text = rec.フィード速度.ToString
                    .Item(4, int).Text = rec.瞬時流量.ToString
                    .Item(5, int).Text = rec.積算流量.ToString
                    .Item(6, int).Text = rec.回転数.ToString
                    .Item(7, int).Text = rec.積算回転数.ToString
                    .Item(8, int).Text = rec.回転トルク_電流.ToString
                    .Item(9, int).Text = rec.圧入力.ToString


                Next

                .Redraw = True

            End With

        End If

    End Sub
End Class
