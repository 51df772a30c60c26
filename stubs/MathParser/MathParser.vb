' Stand-in for Bestcode MathParser (bcParser.NET, class Bestcode.MathParser.MathParser), see README.
' Only what the suite calls: variables, an expression, its value as text. The expression is really
' evaluated, by Flee: operators + - * / ^ and parentheses, comparisons, the Math functions (Sqrt,
' Abs, Round, Min, Max, Log, Exp, Sin ...) and if(condition, a, b); names are case-insensitive and
' every number is a Double. An expression that can't be evaluated raises an error.
Imports Flee.PublicTypes

Namespace Bestcode.MathParser

    Public Class MathParser

        Private ReadOnly m_Variables As New Dictionary(Of String, Double)(StringComparer.OrdinalIgnoreCase)

        Public Property Expression As String = ""

        ''' <summary>Defines the variable, or gives it a new value.</summary>
        Public Sub SetVariable(ByVal name As String, ByVal value As Double)
            m_Variables(name) = value
        End Sub

        Public ReadOnly Property Value As Double
            Get
                Dim context As New ExpressionContext()
                context.Options.IntegersAsDoubles = True
                context.Options.CaseSensitive = False
                context.Imports.AddType(GetType(Math))
                For Each v In m_Variables
                    context.Variables(v.Key) = v.Value
                Next
                Return Convert.ToDouble(context.CompileDynamic(Expression).Evaluate())
            End Get
        End Property

        Public Function ValueAsString() As String
            Return Value.ToString()
        End Function

    End Class

End Namespace
