Public Module ModFixMethod

    ''' <summary>
    ''' How a compiler error was fixed; stored as its integer value in CompilerError.FixMethod.
    ''' </summary>
    Public Enum FixMethod As Integer
        NotFixed = 0
        FixLine = 1
        AvailableLine = 2
        Refix = 3
    End Enum

End Module
