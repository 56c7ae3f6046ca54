''' <summary>
''' Declares cEncode as an empty class with no members or behaviour.
''' </summary>
Public Class cEncode

End Class
