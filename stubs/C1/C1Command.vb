' Stand-in for ComponentOne C1Command's docking tabs (C1.Win.C1Command), written from their callers
' (ExecutionManager2013 MainForm): a plain TabControl and its pages.
Imports System.ComponentModel

Namespace C1.Win.C1Command

    Public Enum VisualStyle
        Office2007Blue
        Office2007Black
        Office2007Silver
        Office2010Blue
        Office2010Black
        Office2010Silver
    End Enum

    ''' <summary>A TabControl (SelectedTab, SelectedIndex, TabPages, ImageList, MultiLine come from it).</summary>
    Public Class C1DockingTab
        Inherits TabControl
        Implements ISupportInitialize

        ''' <summary>Extra width between tab headers, in pixels.</summary>
        Public Property TabsSpacing As Integer
            Get
                Return Padding.X
            End Get
            Set(ByVal value As Integer)
                Padding = New Point(value, Padding.Y)
            End Set
        End Property

        Public Property VisualStyle As VisualStyle
        Public Property VisualStyleBase As VisualStyle

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub

        ''' <summary>The chosen page takes the focus (its GotFocus and Enter run, as the callers expect).</summary>
        Protected Overrides Sub OnSelectedIndexChanged(ByVal e As EventArgs)
            MyBase.OnSelectedIndexChanged(e)
            If SelectedTab IsNot Nothing AndAlso Not SelectedTab.ContainsFocus Then SelectedTab.Focus()
        End Sub
    End Class

    ''' <summary>A TabPage (ImageIndex, Text and Controls come from it) that can take the focus.</summary>
    Public Class C1DockingTabPage
        Inherits TabPage

        Public Sub New()
            SetStyle(ControlStyles.Selectable, True)
        End Sub
    End Class

End Namespace
