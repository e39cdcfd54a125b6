Friend Module StringTableLoader
    Private binReader As IO.BinaryReader
    Private abtValues() As Byte
    Private wOffset As Int16
    Private boolAddOffset As Boolean
    Private abtInputForDHash() As Byte
    Private boolHideEmbedded As Boolean
    ''' <summary>
    ''' Capacity 426 only presizes the table; more entries still fit.
    ''' </summary>
    Private ReadOnly dtMSPaint As New Dictionary(Of Integer, String)(426)
End Module
