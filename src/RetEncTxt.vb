' STAND-IN: the real RetEncTxt decodes the program's encoded (.enc) text. By this project's rules no
' decoder is written here, so this stand-in hands each text back as it came.
Module EncodedText

    Public Function RetEncTxt(ByVal text As String) As String
        Return text
    End Function

End Module
