''' <summary>
''' Returns the current text of Form1's Auslesendatei control when called.
''' </summary>
Module Module1

    ''' <summary>
    ''' No return type is declared, so callers receive the text as Object.
    ''' </summary>
    Function Login()
        Return Form1.Auslesendatei.Text

    End Function

End Module
