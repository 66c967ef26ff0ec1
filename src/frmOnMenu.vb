' Tests an expression parser: an expression is parsed into instruction codes, then an executor
' runs them and calls back a tag-lookup function for each tag name. One lookup serves fixed sample
' values for a through g, and the other reads scaled values from enabled live servers. Test cases
' are loaded from a file of expression=expected lines into a combo box. The batch check selects
' each case in turn and relies on the selection event to evaluate it before comparing. Option
' Compare Text makes that comparison case-insensitive.
Option Compare Text
Imports PriorityOneSolutionsCommon
Imports PriorityOneSolutionsCustomControls

Public Class frmOnMenu
    Private Sub ValueFeedback1_ValueChanged(ByVal OldValue As String, ByVal NewValue As String) Handles ValueFeedback1.ValueChanged

    End Sub
#Region "Test Parser with Dummy Tag Values"
    ''' <summary>
    ''' Sample tag values keyed by name; the default dictionary comparer is case-sensitive, so "A"
    ''' does not match "a".
    ''' </summary>
    Private oValueList As New Dictionary(Of String, Double)
    Private Function GetTag(ByVal sTagName As String, ByVal oParm As Object) As Tag
        Dim oTag As New Tag
        ' Item throws KeyNotFoundException for any name outside the sample set.
        oTag.Value = oValueList.Item(sTagName)
        Return oTag
    End Function
    ''' <summary>
    ''' Refills the sample values on every run; output is prefixed "P:" on a parse error or "EX:" on
    ''' an execution error, and otherwise shows the executor's value.
    ''' </summary>
    Private Sub TestParser(ByVal sExpression)
        oValueList.Clear()
        oValueList.Add("a", 15)
        oValueList.Add("b", -15)
        oValueList.Add("c", 150)
        oValueList.Add("d", -105)
        oValueList.Add("e", -105)
        oValueList.Add("f", 2)
        oValueList.Add("g", -3)
        Dim oParser As New Parser(sExpression)
        Dim resParse As ParseResultEnum = oParser.Parse()
        If resParse = ParseResultEnum.Success Then
            Dim oExecutor As New Executor(oParser.ICodes, AddressOf GetTag)
            Dim resGo As ExecutionResultEnum = oExecutor.Go(Nothing)
            If resGo = ExecutionResultEnum.Success Then
                txtOut.Text = oExecutor.sValue
            Else
                txtOut.Text = "EX:" & oExecutor.sExecutionError
            End If
        Else
            txtOut.Text = "P:" & oParser.sParseError
        End If
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        TestParser(txtExpression.Text)
    End Sub

    Private Sub ComboBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox1.SelectedIndexChanged
        ' Only the text before the first "=" is evaluated; the rest is the expected result.
        Dim A = Split(ComboBox1.Text, "=")
        txtExpression.Text = A(0)
        TestParser(txtExpression.Text)
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        ' The relative path resolves against the current working directory; if the file is absent,
        ' the list is left unchanged.
        Dim filePath As String = "parser.txt"
        If IO.File.Exists(filePath) Then
            ComboBox1.Items.Clear()
            Using parser As New Microsoft.VisualBasic.FileIO.TextFieldParser(filePath)
                parser.Delimiters = New String() {"="}
                Dim currentRecord() As String
                While Not parser.EndOfData
                    currentRecord = parser.ReadFields()
                    ' Only the first two fields are kept. A line with no "=" yields one field and
                    ' is skipped.
                    If currentRecord.Length > 1 Then ComboBox1.Items.Add(currentRecord(0) & "=" & currentRecord(1))
                End While
            End Using
        End If
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        For i As Integer = 0 To ComboBox1.Items.Count - 1
            ' Setting SelectedIndex raises SelectedIndexChanged, which evaluates the item
            ' synchronously, so txtOut holds its result before the check below.
            ComboBox1.SelectedIndex = i
            Dim A = Split(ComboBox1.Text, "=")
            Dim sRes As String = Trim(A(1))
            ' Only the first Len(sRes) characters of the output are compared, so an expected "3"
            ' passes for an output of "3.5".
            If Not Trim(Strings.Left(txtOut.Text, Len(sRes))) = sRes Then
                MsgBox("Failure!")
                Exit Sub
            End If
        Next
        txtOut.Text = ComboBox1.Items.Count & " expressions calculated correctly."
    End Sub
#End Region

#Region "Test Parser Live With Uhmic"
    Private Function GetTagLive(ByVal sTagName As String, ByVal oParm As Object) As Tag
        Dim oTag As New Tag
        oTag.Value = 0
        oTag.CCError = PriorityOneSolutionsCommon.CustomControlError.ccNoError
        ' Each enabled Prophecy_OPC server overwrites the value, so the last one enumerated wins;
        ' with none, the tag reads 0 with no error.
        For Each enumVal As KeyValuePair(Of String, UHMIClientWrapper) In CustomControlsModule.m_oServers
            If enumVal.Value.Enabled Then
                Select Case enumVal.Value.RegistryServerType
                    Case PriorityOneSolutionsCommon.CommonGlobal.RegistryServerType.Prophecy_OPC
                        oTag.Value = enumVal.Value.oUHMIClient.GetScaledTagValue(sTagName)
                End Select
            End If
        Next
        Return oTag
    End Function
    ''' <summary>
    ''' Follows the same flow as TestParser, but tag names resolve through the live servers.
    ''' </summary>
    Private Sub TestParserLive(ByVal sExpression As String)
        Dim oParser As New Parser(sExpression)
        Dim resParse As ParseResultEnum = oParser.Parse()
        If resParse = ParseResultEnum.Success Then
            Dim oExecutor As New Executor(oParser.ICodes, AddressOf GetTagLive)
            Dim resGo As ExecutionResultEnum = oExecutor.Go(Nothing)
            If resGo = ExecutionResultEnum.Success Then
                txtOut.Text = oExecutor.sValue
            Else
                txtOut.Text = "EX:" & oExecutor.sExecutionError
            End If
        Else
            txtOut.Text = "P:" & oParser.sParseError
        End If
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        TestParserLive(txtExpression.Text)
    End Sub
#End Region
End Class
