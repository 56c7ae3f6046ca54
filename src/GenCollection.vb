' A named generic list; it adds no members to List(Of DataType).
Imports System.Collections.Generic

Public Class GenCollection(Of DataType)
    Inherits List(Of DataType)
End Class
