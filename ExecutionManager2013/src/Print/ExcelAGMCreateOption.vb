' Holds two Excel-creation option flags: AGMGraphEnabled defaults on, 号棟Enabled off.
Namespace Print
	Public NotInheritable Class ExcelAGMCreateOption
        Public AGMGraphEnabled As Boolean = True
        Public 号棟Enabled As Boolean = False
    End Class
End Namespace
