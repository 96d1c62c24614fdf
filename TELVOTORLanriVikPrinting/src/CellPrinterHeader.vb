''' <summary>
''' Cell subclass that adds nothing; it renders exactly like CellPrinterCell.
''' </summary>
Public Class CellPrinterHeader
    Inherits CellPrinterCell
End Class
