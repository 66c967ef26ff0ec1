Imports UHMIControls.Global

Public Class frmOnMenuTests
    Inherits UHMITest

    ''' <summary>
    ''' Each test class instance gets its own form, which Dispose in UHMITest closes through
    ''' Application.OpenForms.
    ''' </summary>
    Private ReadOnly oForm As New frmOnMenu

    Public Sub New()
        oForm.Show()
    End Sub

    ''' <summary>
    ''' Parse Dummy over a=15, b=-15, c=150, d=-105, e=-105, f=2, g=-3.
    ''' </summary>
    Private Function ParseDummy(ByVal sExpression As String) As String
        ' Results come back as text in txtOut: a number, "P:" plus a message for a parse error, or
        ' "EX:" plus a message for an evaluation error.
        oForm.txtExpression.Text = sExpression
        oForm.Button1.PerformClick()
        Return oForm.txtOut.Text
    End Function

    <Fact>
    Public Sub ParseDummyEvaluatesTheExpression()
        Assert.Equal("225", ParseDummy("a*a"))
        ' 15/3 is 5, pow(-3,5) is -243, and f=2 doubles it to -486.
        Assert.Equal("-486", ParseDummy("f*pow(g,15/3)"))
        Assert.StartsWith("P:", ParseDummy("a*"))
        Assert.StartsWith("EX:", ParseDummy("a*x"))
        Assert.Equal("EX:Division by zero", ParseDummy("a/(f-2)"))
        Assert.True(oForm.Visible)
    End Sub

    <Fact>
    Public Sub PickingAnItemEvaluatesItsExpression()
        ' Selecting item 3 alone fills txtExpression and evaluates it, with no button click.
        oForm.ComboBox1.SelectedIndex = 3
        Assert.Equal("f*pow(g,15/3)", oForm.txtExpression.Text)
        Assert.Equal("-486", oForm.txtOut.Text)
    End Sub

    <Fact>
    Public Sub LoadFillsTheListFromParserTxtInTheCurrentFolder()
        Dim sFolder As String = Environment.CurrentDirectory
        Try
            Environment.CurrentDirectory = IO.Directory.CreateDirectory(sLogFolder).FullName
            oForm.Button3.PerformClick()
            ' Without a parser.txt in the folder, Load leaves the four items already in the list.
            Assert.Equal(4, oForm.ComboBox1.Items.Count)
            IO.File.WriteAllLines("parser.txt", {"a+c=165", "d*f = -210"})
            oForm.Button3.PerformClick()
            ' The loaded items replace the old ones, with spaces stripped.
            Assert.Equal({"a+c=165", "d*f=-210"}, oForm.ComboBox1.Items.Cast(Of String)())
        Finally
            Environment.CurrentDirectory = sFolder
        End Try
    End Sub

    <Fact>
    Public Sub ParseAllChecksEveryItemOfTheDesigner()
        oForm.Button2.PerformClick()
        Assert.Equal("4 expressions calculated correctly.", oForm.txtOut.Text)
    End Sub

    <Fact>
    Public Sub ParseLiveAsksTheEnabledOpcServers()
        InitializeUHMIProphecyClient(Nothing)
        oForm.txtExpression.Text = "Speed*2"
        oForm.Button4.PerformClick()
        ' With no servers configured, Speed reads as 0.
        Assert.Equal("0", oForm.txtOut.Text)

        SetServer("Off", 0, "Prophecy_OPC", "Speed", 7)
        SetServer("Other", 1, "Modbus", "Speed", 9)
        SetServer("Line1", 1, "Prophecy_OPC", "Speed", 5)
        InitializeUHMIProphecyClient(Nothing)
        oForm.Button4.PerformClick()
        ' Only Line1 counts, since Off is disabled and Other is not Prophecy_OPC, so 5*2 gives 10
        ' rather than 14 or 18.
        Assert.Equal("10", oForm.txtOut.Text)
    End Sub

    <Fact>
    Public Sub OperatorsBindInTheirOrder()
        Assert.Equal("9", ParseDummy("a+f*g"))
        Assert.Equal("142.5", ParseDummy("c-a/f"))
        ' Left to right: 15-(-15) is 30, minus 2 is 28.
        Assert.Equal("28", ParseDummy("a-b-f"))
        Assert.Equal("0", ParseDummy("(a+b)*f"))
        Assert.Equal("0", ParseDummy("a+f > c"))
        ' a > c is 0, so NOT, binding looser than the comparison, gives 1.
        Assert.Equal("1", ParseDummy("NOT a > c"))
        Assert.Equal("0", ParseDummy("NOT f > 0 AND g > 0"))
        ' AND binds first: 1 OR (1 AND 0) is 1, where OR first would give 0; keywords ignore case.
        Assert.Equal("1", ParseDummy("a = 15 or f > 1 and g > 1"))
    End Sub

    <Fact>
    Public Sub UnaryMinusComparisonsLogicAndPow()
        Assert.Equal("-30", ParseDummy("-a*f"))
        Assert.Equal("0", ParseDummy("a - -b"))
        Assert.Equal("-17", ParseDummy("-(a+f)"))
        Assert.Equal("1", ParseDummy("a >= 15"))
        Assert.Equal("0", ParseDummy("a <> 15"))
        Assert.Equal("1", ParseDummy("b < a"))
        Assert.Equal("0", ParseDummy("d <= c AND 0"))
        ' Any nonzero operand, such as g=-3, counts as true.
        Assert.Equal("1", ParseDummy("0 OR g"))
        Assert.Equal("8", ParseDummy("POW(f, 3)"))
    End Sub

    <Fact>
    Public Sub MalformedExpressionsAreParseErrors()
        Assert.StartsWith("P:Missing ')'", ParseDummy("(a+b"))
        Assert.StartsWith("P:Unexpected ')'", ParseDummy("a+b)"))
        Assert.StartsWith("P:Operand expected", ParseDummy("a*/b"))
        Assert.StartsWith("P:Unknown function 'sqrt'", ParseDummy("sqrt(a)"))
        Assert.Equal("P:Empty expression", ParseDummy(" "))
    End Sub
End Class
