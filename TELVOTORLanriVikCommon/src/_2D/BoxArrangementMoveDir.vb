' Four directions, left, right, top and bottom, for moving a box.
Namespace _2D
Public Enum BoxArrangementMoveDir

	Left

	Right

	Top

	Bottom
End Enum
End Namespace
