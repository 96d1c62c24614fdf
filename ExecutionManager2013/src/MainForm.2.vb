Imports TELVOTOR.LanriVik.Control
Imports TELVOTOR.LanriVik.Common


Partial Public Class MainForm
    Inherits C1.Win.C1Ribbon.C1RibbonForm

#Region " フィールド "

#End Region


End Class
