''' <summary>
''' Fonts of the "SF Movie Poster" family; where it is not installed the system draws its default family.
''' </summary>
Public Class Font_SFmovieposter

    Public Shared Function GetInstance(size As Single, style As FontStyle) As Font
        Return New Font("SF Movie Poster", size, style)
    End Function

End Class
