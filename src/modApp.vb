Imports System.Reflection

Module modApp

    Public MatchCount As Integer = 0
    ''' <summary>
    ''' Stays Nothing until assigned, like SearchTerms and Settings below.
    ''' </summary>
    Public FilePaths As List(Of String)
    Public SearchTerms As List(Of String)
    Public Settings As XmlSettings

End Module
