''' <summary>
''' Cell subclass that adds nothing; it renders exactly like CellPrinterCell.
''' </summary>
Public Class CellPrinterFooter
    Inherits CellPrinterCell
End Class
