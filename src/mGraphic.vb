Imports System.IO

Module mGraphic
    ''' <summary>
    ''' Shows the image file in picBox at the box's height, aspect kept, the box's width following
    ''' the image. The file is read through a stream and not held open. Returns False for an empty
    ''' path or a file that doesn't load.
    ''' </summary>
    Public Function InsertLogo(ByVal strPath As String, ByVal picBox As PictureBox) As Boolean
        On Error GoTo ERROR_EXIT

        If strPath = "" Then Return False
        Dim imgLogo As Image = Image.FromStream(New MemoryStream(File.ReadAllBytes(strPath)))
        picBox.SizeMode = PictureBoxSizeMode.StretchImage
        picBox.Width = CInt(imgLogo.Width * picBox.Height / imgLogo.Height)
        picBox.Image = imgLogo
        Return True

ERROR_EXIT:
        Return False
    End Function
End Module
