Namespace My.Resources

    ''' <summary>
    ''' The message and header texts of the results list and its details window.
    ''' </summary>
    Friend Module Resources
        Friend Const noDetailsMessage As String = "There are no results to show for this file."
        ''' <summary>
        ''' Heads the "Line n, column m" results that RunOperation writes when neither text holds a
        ''' line break. Each header ends in vbNewLine so headers can be joined line by line.
        ''' </summary>
        Friend Const lineResultsHeader As String = "Line and column of each match:" & vbNewLine
        ''' <summary>
        ''' This sentence is finished by bytePosHeader3, not bytePosHeader2.
        ''' </summary>
        Friend Const bytePosHeader1 As String = "Each match is given by its character offset from the start of the file," & vbNewLine
        Friend Const bytePosHeader2 As String = "The text holds a line break, so the file was searched as one text." & vbNewLine
        Friend Const bytePosHeader3 As String = "first in hexadecimal, then in decimal." & vbNewLine
        Friend Const bytePosHeader4 As String = "The first character is at offset 0." & vbNewLine
        Friend Const bytePosHeaderFind As String = "Offsets of the matches found:" & vbNewLine
        ''' <summary>
        ''' Matches RunOperation's Replace offsets, which add lengthDelta once for each earlier
        ''' match.
        ''' </summary>
        Friend Const bytePosHeaderReplace As String = "Offsets of the replaced texts, as they stand after replacing:" & vbNewLine
        ''' <summary>
        ''' The three failure texts end in ": " so that the error message can follow.
        ''' </summary>
        Friend Const failedToOpen As String = "The details window could not be opened: "
        Friend Const failedToOpenDiskError As String = "The file could not be opened: "
        Friend Const failedToStartProgram As String = "Notepad could not be started: "
        Friend Const stopFindMessage As String = "Stop the find after the current file?"
        Friend Const stopReplaceMessage As String = "Stop the replace after the current file?"
    End Module

End Namespace
