' Stand-in for the COM object Scripting.Dictionary, which Mono doesn't have. Form1 makes it with
' CreateObject("Scripting.Dictionary") and calls it late-bound; Mono's CreateObject finds this class
' by its ProgId. It holds the members Form1 calls.
<System.Runtime.InteropServices.ProgId("Scripting.Dictionary")>
Public Class ScriptingDictionary
    Implements IEnumerable

    Private ReadOnly entries As New System.Collections.Specialized.OrderedDictionary

    ' Raises an error when the key is already there.
    Public Sub Add(ByVal key As Object, ByVal item As Object)
        entries.Add(key, item)
    End Sub

    Public Function Exists(ByVal key As Object) As Boolean
        Return entries.Contains(key)
    End Function

    ' Nothing for a key that isn't there.
    Default Public Property Item(ByVal key As Object) As Object
        Get
            Return entries(key)
        End Get
        Set(ByVal value As Object)
            entries(key) = value
        End Set
    End Property

    ' For Each gives the keys, in the order they were added.
    Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
        Return entries.Keys.GetEnumerator()
    End Function
End Class
