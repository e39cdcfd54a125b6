Friend Module StringTools
    ''' <summary>
    ''' Separates the entries of a stored extension list, for example "exe:dll:mp3".
    ''' </summary>
    Friend Const strListDelimiter As String = ":"
End Module
