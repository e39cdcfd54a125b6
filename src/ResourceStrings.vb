Friend Module ResourceStrings
    Private binReader As IO.BinaryReader
    Private abtValues() As Byte
    Private wOffset As Int16
    Private boolAddOffset As Boolean
    Private abtInputForDHash() As Byte
    Private boolHideEmbedded As Boolean
    ''' <summary>
    ''' Capacity 426 only presizes the table; more entries still fit.
    ''' </summary>
    Private ReadOnly stringTable As New Dictionary(Of Integer, String)(426)

    ''' <summary>
    ''' The text stored under the id, or String.Empty for an id that is not in the table.
    ''' </summary>
    Friend Function GetString(ByVal id As Integer) As String
        Dim value As String = Nothing
        If stringTable.TryGetValue(id, value) Then Return value
        Return String.Empty
    End Function
End Module
