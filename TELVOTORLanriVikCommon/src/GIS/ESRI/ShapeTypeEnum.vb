' Shape type codes with fixed, non-contiguous numeric values, so check a raw integer before
' casting it.
Namespace GIS.ESRI
Public Enum ShapeTypeEnum
    NullShape = 0
    Point = 1
    PolyLine = 3
    Polygon = 5
    MultiPoint = 8
    PointZ = 11
    PolyLineZ = 13
    PolygonZ = 15
    MultiPointZ = 18
    PointM = 21
    PolyLineM = 23
    PolygonM = 25
    MultiPointM = 28
    MultiPatch = 31
End Enum
End Namespace
