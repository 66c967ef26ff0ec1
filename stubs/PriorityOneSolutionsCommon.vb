' Stand-in for the PriorityOneSolutionsCommon library, which no registry serves: the tag value,
' the feedback state items and the expression engine (Parser and Executor), which parses and
' evaluates for real. See shared/STANDINS.md.
Imports System.Globalization
Imports System.Text.RegularExpressions

Namespace PriorityOneSolutionsCommon

    Public Enum CustomControlError
        ccNoError
    End Enum

    Public Module CommonGlobal
        Public Enum RegistryServerType
            Prophecy_OPC = 1
        End Enum
    End Module

    Public Class Tag
        Public Value As Double
        Public CCError As CustomControlError
    End Class

    Public Class CaptionFeedbackStateItem
        Public Property BackColor As Color
        Public Property Caption As String
        Public Property Expression As String
        Public Property ForeColor As Color
    End Class

    Public Class PictureFeedbackStateItem
        Public Property Expression As String
        Public Property Pic As Bitmap
    End Class

    Public Enum ParseResultEnum
        Success
        ParseError
    End Enum

    Public Enum ExecutionResultEnum
        Success
        ExecutionError
    End Enum

    ''' <summary>
    ''' One intermediate code: a number, a tag to read, or an operator applied to the values that
    ''' the codes before it left on the stack.
    ''' </summary>
    Public Class ICode
        Public Enum CodeKind
            Number
            TagName
            [Operator]
        End Enum
        Public ReadOnly eKind As CodeKind
        Public ReadOnly sText As String
        Public ReadOnly dNumber As Double

        Friend Sub New(ByVal eKind As CodeKind, ByVal sText As String, Optional ByVal dNumber As Double = 0)
            Me.eKind = eKind
            Me.sText = sText
            Me.dNumber = dNumber
        End Sub
    End Class

    ''' <summary>
    ''' Compiles an expression into ICodes in evaluation order. From loosest to tightest: OR, AND,
    ''' NOT, the comparisons, + and -, * and /, unary minus; then numbers, tag names, pow(x, y)
    ''' and parentheses. Keywords and function names are matched in any case.
    ''' </summary>
    Public Class Parser
        Private Shared ReadOnly oTokenPattern As New Regex("(?<num>\d+\.?\d*|\.\d+)|(?<name>[A-Za-z_][\w.]*)|(?<op>>=|<=|<>|[-+*/()<>=,])|(?<space>\s+)|(?<bad>.)")
        Private ReadOnly sExpression As String
        Private oTokens As List(Of Match)
        Private iToken As Integer
        Public ReadOnly ICodes As New List(Of ICode)
        Public sParseError As String = ""

        Public Sub New(ByVal sExpression As String)
            Me.sExpression = If(sExpression, "")
        End Sub

        Public Function Parse() As ParseResultEnum
            ICodes.Clear()
            oTokens = New List(Of Match)
            iToken = 0
            Try
                For Each oMatch As Match In oTokenPattern.Matches(sExpression)
                    If oMatch.Groups("bad").Success Then Throw Failure("Unexpected character '" & oMatch.Value & "'", oMatch)
                    If Not oMatch.Groups("space").Success Then oTokens.Add(oMatch)
                Next
                If oTokens.Count = 0 Then Throw New FormatException("Empty expression")
                ParseBinary(0)
                If iToken < oTokens.Count Then Throw Failure("Unexpected '" & oTokens(iToken).Value & "'", oTokens(iToken))
                Return ParseResultEnum.Success
            Catch ex As FormatException
                ICodes.Clear()
                sParseError = ex.Message
                Return ParseResultEnum.ParseError
            End Try
        End Function

        ' The binary operators, one level a row, loosest first. NOT sits between AND and the
        ' comparisons, so ParseBinary handles it when it reaches that level.
        Private Shared ReadOnly oLevels As String()() = {
            New String() {"OR"}, New String() {"AND"}, New String() {">", "<", ">=", "<=", "=", "<>"},
            New String() {"+", "-"}, New String() {"*", "/"}}

        Private Sub ParseBinary(ByVal iLevel As Integer)
            If iLevel = oLevels.Length Then
                ParseUnary()
                Return
            End If
            If iLevel = 2 AndAlso Accept("NOT") Then
                ParseBinary(2)
                Emit("NOT")
                Return
            End If
            ParseBinary(iLevel + 1)
            Dim sOperator As String = PeekText()
            While Array.IndexOf(oLevels(iLevel), sOperator) >= 0
                iToken += 1
                ParseBinary(iLevel + 1)
                Emit(sOperator)
                sOperator = PeekText()
            End While
        End Sub

        Private Sub ParseUnary()
            If Accept("-") Then
                ParseUnary()
                Emit("NEG")
                Return
            End If
            If iToken = oTokens.Count Then Throw New FormatException("Operand expected at the end of the expression")
            Dim oToken As Match = oTokens(iToken)
            iToken += 1
            If oToken.Groups("num").Success Then
                ICodes.Add(New ICode(ICode.CodeKind.Number, oToken.Value, Double.Parse(oToken.Value, CultureInfo.InvariantCulture)))
            ElseIf oToken.Value = "(" Then
                ParseBinary(0)
                Expect(")", oToken)
            ElseIf oToken.Groups("name").Success AndAlso Accept("(") Then
                If oToken.Value.ToUpperInvariant() <> "POW" Then Throw Failure("Unknown function '" & oToken.Value & "'", oToken)
                ParseBinary(0)
                Expect(",", oToken)
                ParseBinary(0)
                Expect(")", oToken)
                Emit("POW")
            ElseIf oToken.Groups("name").Success AndAlso Array.IndexOf({"AND", "OR", "NOT"}, oToken.Value.ToUpperInvariant()) < 0 Then
                ICodes.Add(New ICode(ICode.CodeKind.TagName, oToken.Value))
            Else
                Throw Failure("Operand expected but found '" & oToken.Value & "'", oToken)
            End If
        End Sub

        Private Function PeekText() As String
            If iToken < oTokens.Count Then Return oTokens(iToken).Value.ToUpperInvariant()
            Return ""
        End Function

        Private Function Accept(ByVal sText As String) As Boolean
            If PeekText() <> sText Then Return False
            iToken += 1
            Return True
        End Function

        Private Sub Expect(ByVal sText As String, ByVal oOpening As Match)
            If Not Accept(sText) Then Throw Failure("Missing '" & sText & "' for '" & oOpening.Value & "'", oOpening)
        End Sub

        Private Sub Emit(ByVal sOperator As String)
            ICodes.Add(New ICode(ICode.CodeKind.Operator, sOperator))
        End Sub

        Private Shared Function Failure(ByVal sWhat As String, ByVal oToken As Match) As FormatException
            Return New FormatException(sWhat & " at position " & (oToken.Index + 1))
        End Function
    End Class

    Public Delegate Function GetTagCallback(ByVal sTagName As String, ByVal oParm As Object) As Tag

    ''' <summary>
    ''' Runs a parser's ICodes on a stack, asking the callback for each tag's value. Comparisons and
    ''' logic give 1 or 0; any value but 0 counts as true.
    ''' </summary>
    Public Class Executor
        Private ReadOnly oICodes As List(Of ICode)
        Private ReadOnly oGetTag As GetTagCallback
        Public sValue As String = ""
        Public sExecutionError As String = ""

        Public Sub New(ByVal oICodes As List(Of ICode), ByVal oGetTag As GetTagCallback)
            Me.oICodes = oICodes
            Me.oGetTag = oGetTag
        End Sub

        Public Function Go(ByVal oParm As Object) As ExecutionResultEnum
            Dim oStack As New Stack(Of Double)
            Try
                For Each oCode As ICode In oICodes
                    If oCode.eKind = ICode.CodeKind.Number Then
                        oStack.Push(oCode.dNumber)
                    ElseIf oCode.eKind = ICode.CodeKind.TagName Then
                        oStack.Push(oGetTag(oCode.sText, oParm).Value)
                    ElseIf oCode.sText = "NEG" Then
                        oStack.Push(-oStack.Pop())
                    ElseIf oCode.sText = "NOT" Then
                        oStack.Push(If(oStack.Pop() = 0, 1, 0))
                    Else
                        Dim dRight As Double = oStack.Pop()
                        oStack.Push(Apply(oCode.sText, oStack.Pop(), dRight))
                    End If
                Next
                sValue = CStr(oStack.Pop())
                Return ExecutionResultEnum.Success
            Catch ex As Exception
                sExecutionError = ex.Message
                Return ExecutionResultEnum.ExecutionError
            End Try
        End Function

        Private Shared Function Apply(ByVal sOperator As String, ByVal dLeft As Double, ByVal dRight As Double) As Double
            Select Case sOperator
                Case "+" : Return dLeft + dRight
                Case "-" : Return dLeft - dRight
                Case "*" : Return dLeft * dRight
                Case "/"
                    If dRight = 0 Then Throw New DivideByZeroException("Division by zero")
                    Return dLeft / dRight
                Case "POW" : Return Math.Pow(dLeft, dRight)
                Case ">" : Return If(dLeft > dRight, 1, 0)
                Case "<" : Return If(dLeft < dRight, 1, 0)
                Case ">=" : Return If(dLeft >= dRight, 1, 0)
                Case "<=" : Return If(dLeft <= dRight, 1, 0)
                Case "=" : Return If(dLeft = dRight, 1, 0)
                Case "<>" : Return If(dLeft <> dRight, 1, 0)
                Case "AND" : Return If(dLeft <> 0 AndAlso dRight <> 0, 1, 0)
                Case Else : Return If(dLeft <> 0 OrElse dRight <> 0, 1, 0)
            End Select
        End Function
    End Class

End Namespace
