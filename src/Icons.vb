Namespace Global

    ''' <summary>
    ''' Placeholder for the program's missing art: every image is a blank 16 x 16 bitmap made in code.
    ''' </summary>
    Friend Module Icons

        ' One blank bitmap serves every image, and the icon is made from its handle, so both are kept
        ' for the whole run.
        Private ReadOnly _blank As New Bitmap(16, 16)
        Private ReadOnly _appIcon As Icon = Icon.FromHandle(_blank.GetHicon())

        Private Function Blank() As Bitmap
            Return _blank
        End Function

        Friend Function AppIcon() As Icon
            Return _appIcon
        End Function

        Friend Function FoundImage() As Image
            Return Blank()
        End Function

        Friend Function ErrorImage() As Image
            Return Blank()
        End Function

        Friend Function b_findfolder() As Image
            Return Blank()
        End Function

        Friend Function AddFileExtension() As Image
            Return Blank()
        End Function

        Friend Function RemoveFileExtension() As Image
            Return Blank()
        End Function

        Friend Function AddFilesImage() As Image
            Return Blank()
        End Function

        Friend Function SelectAllImage() As Image
            Return Blank()
        End Function

        Friend Function InvertSelectionImage() As Image
            Return Blank()
        End Function

        Friend Function RemoveSelectedImage() As Image
            Return Blank()
        End Function

        Friend Function ClearListImage() As Image
            Return Blank()
        End Function

        Friend Function EditImage() As Image
            Return Blank()
        End Function

        Friend Function AddImage() As Image
            Return Blank()
        End Function

        Friend Function ViewErrorsImage() As Image
            Return Blank()
        End Function

    End Module

End Namespace
