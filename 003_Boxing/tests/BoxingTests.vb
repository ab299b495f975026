''' <summary>
''' Tests for the Boxing program. Each run goes through a helper that swaps the console's input and
''' output and feeds it two line breaks. The helper restores the console afterwards and returns the
''' non-empty printed lines. The second test then reads two private fields by reflection to check
''' what they hold.
''' </summary>
Public Class BoxingTests
    Private Shared Function RunWithTwoEnters(ByVal run As Action) As String()
        Dim output As New StringWriter()
        Dim oldIn As TextReader = Console.In
        Dim oldOut As TextWriter = Console.Out
        ' The input holds exactly two line breaks, so any read past the second one reaches end of
        ' input.
        Console.SetIn(New StringReader(Environment.NewLine & Environment.NewLine))
        Console.SetOut(output)
        Try
            run()
        Finally
            ' Restoring in Finally keeps later tests on the real console even when run throws.
            Console.SetIn(oldIn)
            Console.SetOut(oldOut)
        End Try
        ' RemoveEmptyEntries drops blank lines, so only lines with text are compared.
        Return output.ToString().Split(New String() {Environment.NewLine}, StringSplitOptions.RemoveEmptyEntries)
    End Function

    <Fact>
    Public Sub MainPrintsItsFourLinesInOrder()
        Assert.Equal(New String() {"Starting BoxedValues...", "BoxedValues finished. Press Enter...",
                                   "Starting SimpleValues...", "SimpleValues finished. Press Enter..."},
                     RunWithTwoEnters(AddressOf Boxing.Main.Main))
    End Sub

    <Fact>
    Public Sub BothTablesHoldTheValuesPutThere()
        Dim test As New Boxing.Main.TestClass()
        RunWithTwoEnters(AddressOf test.TestBoxing)
        Dim flags As BindingFlags = BindingFlags.NonPublic Or BindingFlags.Instance
        Dim table1 As Hashtable = GetType(Boxing.Main.TestClass).GetField("table1", flags).GetValue(test)
        Dim table2 As Boxing.Main.StructureType() = GetType(Boxing.Main.TestClass).GetField("table2", flags).GetValue(test)

        ' Hashtable values come back in no set order, so they are sorted before being compared
        ' with 0 through 99.
        Assert.Equal(Enumerable.Range(0, 100), table1.Values.Cast(Of Boxing.Main.StructureType)().Select(Function(s) s.A).OrderBy(Function(a) a))
        ' Only the first 100 slots are checked, so a longer array still passes.
        Assert.Equal(Enumerable.Range(0, 100), table2.Take(100).Select(Function(s) s.A))
    End Sub
End Class
