' Stand-in for CrackSoft.RegExplore (not served): the named values of a registry key.
Namespace CrackSoft.RegExplore.Registry
    Public Class RegValue
        Public ReadOnly Property Name As String
        Private ReadOnly Data As Object
        Public Sub New(ByVal name As String, ByVal data As Object)
            Me.Name = name
            Me.Data = data
        End Sub
        ''' <summary>The value's data as text; a multi-string's lines joined by spaces.</summary>
        Public Overrides Function ToString() As String
            If TypeOf Data Is String() Then Return String.Join(" ", CType(Data, String()))
            Return Convert.ToString(Data)
        End Function
    End Class

    Public NotInheritable Class RegExplorer
        Public Shared Function GetSubKeyValues(ByVal hive As Microsoft.Win32.RegistryKey, ByVal path As String) As List(Of RegValue)
            Using key = hive.OpenSubKey(path)
                Return key.GetValueNames().Where(Function(n) n <> "").Select(Function(n) New RegValue(n, key.GetValue(n))).ToList
            End Using
        End Function
    End Class
End Namespace
