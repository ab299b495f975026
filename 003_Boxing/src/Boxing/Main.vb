' Stores a hundred one-field structures twice, first boxed as Object in a Hashtable, then directly
' in a structure array, pausing for Enter after each phase. Main calls TestBoxing, which runs
' BoxedValues before SimpleValues.
Namespace Boxing
Friend Module Main

    <STAThread>
    Public Sub Main()
        Dim test As New TestClass
        test.TestBoxing()
    End Sub

    Public Structure StructureType
        Public A As Integer
        Public Sub New(ByVal aa As Integer)
            A = aa
        End Sub
    End Structure

    Partial Public Class TestClass
        Private table1 As Hashtable
        ''' <summary>
        ''' The upper bound is 100, so the array holds 101 elements; Count fills indexes 0 to 99,
        ''' and any itemCount above 101 would overrun it.
        ''' </summary>
        Private table2(100) As StructureType
        Private Const Count As Integer = 100
        Public Sub TestBoxing()
            Console.WriteLine("Starting BoxedValues...")
            BoxedValues(Count)
            Console.WriteLine("BoxedValues finished. Press Enter...")
            Console.ReadLine()

            Console.WriteLine("Starting SimpleValues...")
            SimpleValues(Count)
            Console.WriteLine("SimpleValues finished. Press Enter...")
            Console.ReadLine()
        End Sub
        Private Sub BoxedValues(ByVal itemCount As Integer)
            Dim i As Integer
            Dim k As StructureType
            Dim o As Object

            table1 = New Hashtable()
            For i = 0 To itemCount - 1
                k = New StructureType(i)
                ' Assigning to Object boxes a heap copy of k, so later changes to k never reach o.
                o = k
                ' Hashtable.Add throws if two boxed values produce the same hash code.
                table1.Add(o.GetHashCode(), o)
            Next i
        End Sub
        Private Sub SimpleValues(ByVal itemCount As Integer)
            Dim i As Integer

            For i = 0 To itemCount - 1
                ' The structure is stored in the array as it is, with no heap copy.
                table2(i) = New StructureType(i)
            Next i
        End Sub

    End Class

End Module
End Namespace
