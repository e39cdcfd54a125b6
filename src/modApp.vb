Imports System.Reflection

Module modApp

    Public SkippedFileCount As Integer = 0
    ''' <summary>
    ''' Stays Nothing until assigned, like AllowedExtensions and Settings below.
    ''' </summary>
    Public IgnoredExtensions As List(Of String)
    Public AllowedExtensions As List(Of String)
    Public Settings As XmlSettings

End Module
