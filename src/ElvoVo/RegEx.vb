Namespace ElvoVo.RegEx

    ' The regular expressions that MainWindow.CreateRGX_DLL describes, as classes of the program.

    ''' <summary>Two or more white-space characters in a row.</summary>
    Public Class rgx
        Inherits System.Text.RegularExpressions.Regex

        Public Sub New()
            MyBase.New("\s{2,}", System.Text.RegularExpressions.RegexOptions.Compiled)
        End Sub
    End Class

    ''' <summary>White space at the start or at the end of the text.</summary>
    Public Class rgx2
        Inherits System.Text.RegularExpressions.Regex

        Public Sub New()
            MyBase.New("^[ \s]+|[ \s]+$", System.Text.RegularExpressions.RegexOptions.Compiled)
        End Sub
    End Class

    ''' <summary>One or more #SEP# markers with the white space around them.</summary>
    Public Class rgx3
        Inherits System.Text.RegularExpressions.Regex

        Public Sub New()
            MyBase.New("(\s*#SEP#{1}\s*)+", System.Text.RegularExpressions.RegexOptions.Compiled)
        End Sub
    End Class
End Namespace
