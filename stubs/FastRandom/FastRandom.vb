' Stand-in for the FastRandom library, which no package registry serves. Own code: only what
' OpenGL_Render calls, New(seed) and Next(lower, upper), handed on to System.Random, which gives
' lower <= n < upper and the same sequence for the same seed.
Public Class FastRandom
    Inherits System.Random

    Public Sub New(ByVal seed As Integer)
        MyBase.New(seed)
    End Sub
End Class
