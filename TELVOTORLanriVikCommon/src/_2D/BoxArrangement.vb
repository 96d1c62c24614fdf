Namespace _2D
    ''' <summary>
    ''' Box配列のサイズ自動設定クラス
    ''' </summary>
    ''' <remarks></remarks>
    Public NotInheritable Class BoxArrangement
        ''' <summary>
        ''' Directions tried, in order, when moving an overlapping box. The first direction that
        ''' keeps the moved box inside the region wins.
        ''' </summary>
        Private m_movePriorities As New List(Of BoxArrangementMoveDir)
        ''' <summary>
        ''' Boxes are kept in insertion order. Earlier boxes stay put, and later ones are moved away
        ''' from them.
        ''' </summary>
        Private m_boxies As New List(Of BoxArrangementBox)
        Private m_region As BoxArrangementRegion = Nothing

        ''' <summary>
        ''' コンストラクタ
        ''' </summary>
        ''' <param name="region"></param>
        ''' <remarks></remarks>
        Public Sub New(ByVal region As BoxArrangementRegion)
            ' The default try order is Bottom, Top, Right, Left.
            m_movePriorities.Clear()
            m_movePriorities.Add(BoxArrangementMoveDir.Bottom) '基本は下方向へ移動する
            m_movePriorities.Add(BoxArrangementMoveDir.Top)
            m_movePriorities.Add(BoxArrangementMoveDir.Right)
            m_movePriorities.Add(BoxArrangementMoveDir.Left)

            m_region = region
        End Sub

        ''' <summary>
        ''' Boxを移動する時に領域内に収まるか調べる際の移動方向を設定する
        ''' </summary>
        ''' <param name="mp"></param>
        ''' <remarks></remarks>
        Public Sub SetMovePriorities(ByVal mp As List(Of BoxArrangementMoveDir))
            ' The list is stored as given, not copied. An empty list means overlapping boxes are
            ' never moved.
            m_movePriorities = mp
        End Sub

        ''' <summary>
        ''' 配置Boxをクリアする
        ''' </summary>
        ''' <remarks></remarks>
        Public Sub Clear()
            m_boxies.Clear()
        End Sub

        ''' <summary>
        ''' 配置Boxを追加する
        ''' </summary>
        ''' <param name="box"></param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Function Add(ByVal box As BoxArrangementBox) As BoxArrangementBox
            ' The same object is returned, and Arrange later changes it in place.
            m_boxies.Add(box)

            Return box
        End Function

        ''' <summary>
        ''' BOXを移動する
        ''' </summary>
        ''' <param name="fixbox">基点Box</param>
        ''' <param name="box">移動するBox</param>
        ''' <param name="dir">移動方向</param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Private Function _movebox(ByVal fixbox As BoxArrangementBox, _
                                  ByVal box As BoxArrangementBox, _
                                  ByVal dir As BoxArrangementMoveDir)
            ' Works on a clone, so the caller's box is unchanged until Arrange accepts the result.
            Dim nb As BoxArrangementBox = DirectCast(box.Clone, BoxArrangementBox)

            '基点Boxを起点とする移動先座標を求める
            Select Case dir
                ' Only one axis changes per direction: Right and Left set x and keep y, Bottom and
                ' Top set y and keep x. With fixbox x=10, r=30 and box w=5, Right gives nb.x=30
                ' and Left gives 5.
                Case BoxArrangementMoveDir.Right
                    nb.x = fixbox.r
                Case BoxArrangementMoveDir.Bottom
                    nb.y = fixbox.b
                Case BoxArrangementMoveDir.Left
                    nb.x = fixbox.x - box.w
                Case BoxArrangementMoveDir.Top
                    nb.y = fixbox.y - box.h

            End Select

            Return nb
        End Function

        ''' <summary>
        ''' Boxが領域外にある場合に最も適した位置へ移動する
        ''' </summary>
        ''' <param name="box"></param>
        ''' <returns>移動後Box</returns>
        ''' <remarks></remarks>
        Private Function _movebox_region_contains(ByVal box As BoxArrangementBox) As BoxArrangementBox
            ' The quadrant of the box centre relative to the region centre decides which edges are
            ' clamped. Only the two region edges on that corner's sides are checked.
            Dim nb As BoxArrangementBox = DirectCast(box.Clone, BoxArrangementBox)
            ' Assigning the Double quotient to Integer uses banker's rounding, so (3+4)/2 gives 4
            ' and (1+4)/2 gives 2.
            Dim xx As Integer = (box.x + box.r) / 2
            Dim yy As Integer = (box.y + box.b) / 2
            Dim rxx As Integer = (m_region.x + m_region.r) / 2
            Dim ryy As Integer = (m_region.y + m_region.b) / 2

            ' Example: region 0..100 on both axes and a box with x -10..20, y 40..60. The centre
            ' is (5,50), and 50 is not below 50, so the lower-left branch runs. nb.x becomes 0,
            ' and y stays because b=60 is inside.
            If xx < rxx Then
                If yy < ryy Then
                    '左上
                    If box.x < m_region.x Then
                        nb.x = m_region.x
                    End If
                    If box.y < m_region.y Then
                        nb.y = m_region.y
                    End If
                Else
                    '左下
                    If box.x < m_region.x Then
                        nb.x = m_region.x
                    End If
                    If box.b > m_region.b Then
                        nb.y = m_region.b - box.h
                    End If
                End If
            Else
                If yy < ryy Then
                    '右上
                    If box.r > m_region.r Then
                        nb.x = m_region.r - box.w
                    End If
                    If box.y < m_region.y Then
                        nb.y = m_region.y
                    End If
                Else
                    '右下
                    If box.r > m_region.r Then
                        nb.x = m_region.r - box.w
                    End If
                    If box.b > m_region.b Then
                        nb.y = m_region.b - box.h
                    End If
                End If
            End If

            Return nb
        End Function

        ''' <summary>
        ''' BOX配列の大きさを調整する
        ''' </summary>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Function Arrange() As List(Of BoxArrangementBox)
            '領域内に収まっていないBOXを領域内に移動する
            For i As Integer = 0 To m_boxies.Count - 1
                Dim box As BoxArrangementBox = m_boxies(i)

                ' Step 1 clamps each box that is not fully inside the region. CopyTo writes the
                ' result back into the same object held in the list.
                If Not m_region.Contain(box) Then
                    Me._movebox_region_contains(box) _
                            .CopyTo(box)
                End If
            Next

            '重なっているBOXを解消する
            For i As Integer = 1 To m_boxies.Count - 1
                ' Step 2 compares each box with every earlier box. Box i may move, while boxes 0
                ' to i-1 are not moved in this pass.
                Dim box1 As BoxArrangementBox = m_boxies(i)

                For j As Integer = 0 To i - 1
                    Dim box2 As BoxArrangementBox = m_boxies(j)

                    ' After box1 moves, later j values test its new position, but earlier j values
                    ' are not revisited.
                    If box2.Overlap(box1) Then
                        'BOXが重なっている

                        '移動可能な方向へ移動する
                        For Each v As BoxArrangementMoveDir In m_movePriorities
                            Dim box As BoxArrangementBox = _movebox(box2, box1, v)
                            ' If no direction keeps the box inside the region, box1 stays where it
                            ' is.
                            If m_region.Contain(box) Then
                                box.CopyTo(box1)
                                Exit For
                            End If
                        Next
                    End If
                Next
            Next

            ' The internal list itself is returned, so later Add or Clear calls change what the
            ' caller holds.
            Return m_boxies
        End Function

    End Class
End Namespace
