''' <summary>
''' Declares an empty class with no members, so its instances hold no state.
''' </summary>
Public Class clnAlvaro

End Class
