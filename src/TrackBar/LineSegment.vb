' Holds one line segment's keys, distances, length and shape bytes, and a collection that looks
' segments up by their FeaturePartSegmentKey string.
Namespace TrackBar
Public Class LineSegment
  Public Const csShapePartIdCol = "ShapePartId"
  Public Const csFeatureNameCol = "Feature"
  Public Const csFeatureKeyCol = "FeatureKey"
  Public Const csShapePartCol = "Part"
  Public Const csSegmentNumberCol = "Segment"
  Public Const csSetStartDistCol = "Set Start Distance"
  Public Const csStartDistCol = "Start Distance"
  Public Const csSetLengthCol = "Set Segment Length"
  Public Const csSegmentLengthCol = "Segment Length"
  Public Const csSegmentsTableName = "Segments"
  Public Const csShapePartsTableName = "ShapeParts"

  Public Const csPrescribeToSegment = "Rx to Segment"

  Public Property DmKey As System.Guid
  Public Property FeaturePartSegmentKey As String
  Public Property FeatureKey As Int32
  Public Property ShapePartId As Int32
  Public Property Segment As Int32
  Public Property StartPointId As Int32
  Public Property StartDistance As Int32
  Public Property SegmentLength As Int32
  ''' <summary>
  ''' Defaults to Nothing, so code reading the bytes must check for it first.
  ''' </summary>
  Public Property ShapeBytes As Byte() = Nothing

End Class

''' <summary>
''' Adding a second segment whose FeaturePartSegmentKey is already present throws ArgumentException.
''' </summary>
Public Class LineSegmentCollection
  Inherits System.Collections.ObjectModel.KeyedCollection(Of String, LineSegment)

  ''' <summary>
  ''' The key is read when an item is inserted, so changing FeaturePartSegmentKey later leaves the
  ''' item indexed under its old key.
  ''' </summary>
  Protected Overrides Function GetKeyForItem(ByVal item As LineSegment) As String
    Return item.FeaturePartSegmentKey
  End Function
End Class
End Namespace
