' Stand-in for the Eval3 expression evaluator: the members OblaTia calls, handing the evaluation on
' to the Flee package (its expression syntax is close to Visual Basic's).
Imports Flee.PublicTypes

Namespace Eval3
    Public Enum eParserSyntax
        cSharp
        Vb
    End Enum

    ''' <summary>The functions an expression may call (as public members of this class).</summary>
    Public Class EvalFunctions
    End Class

    Public Class Evaluator
        Private ReadOnly _context As New ExpressionContext()

        Public Sub New(ByVal syntax As eParserSyntax, ByVal caseSensitive As Boolean)
            _context.Options.CaseSensitive = caseSensitive
            _context.Imports.AddType(GetType(Math))
        End Sub

        Public Sub AddEnvironmentFunctions(ByVal functions As Object)
            _context.Imports.AddType(functions.GetType())
        End Sub

        Public Function Parse(ByVal expression As String) As Result
            Return New Result(_context.CompileDynamic(expression).Evaluate())
        End Function

        Public Class Result
            Public ReadOnly value As Object
            Friend Sub New(ByVal value As Object)
                Me.value = value
            End Sub
        End Class
    End Class
End Namespace
