' Stores LegacyPropertyItem objects in order, inheriting Collection(Of T) behavior unchanged.
Imports System.Collections.ObjectModel

Public Class LegacyPropertyCollection
    Inherits Collection(Of LegacyPropertyItem)

End Class
