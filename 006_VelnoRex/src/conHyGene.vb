''' <summary>
''' Declares an empty class that holds no members and does nothing.
''' </summary>
Public Class conHyGene

End Class
