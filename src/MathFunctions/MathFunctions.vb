' Declares two public classes, Pi and Modulo, each with an empty body.
Namespace MathFunctions

  Public Class Pi


  End Class

  Public Class Modulo


  End Class

End Namespace
