' Provides three helpers: an MD5 hex digest of a string, removal of HTML tags that keeps <br> line
' breaks and can also escape special characters, and saving an image at a fixed width of 300
' pixels as a top-quality JPEG. DeleteHtml calls ReplaceSpecSimvol only when its flag is set.
' SaveImage uses GetEncoder to find the JPEG codec.
Imports System.Text.RegularExpressions
Imports System.Drawing.Drawing2D
Imports System.Drawing.Imaging

Module Module1
    Function getMD5Hash(ByVal strToHash As String) As String
        Dim md5Obj As New Security.Cryptography.MD5CryptoServiceProvider()
        ' The digest depends on Encoding.Default, so the same text can hash differently where the
        ' default encoding differs.
        Dim bytesToHash() As Byte = System.Text.Encoding.Default.GetBytes(strToHash)
        bytesToHash = md5Obj.ComputeHash(bytesToHash)
        Dim strResult As String = ""
        For Each b As Byte In bytesToHash
            ' Each byte becomes two lowercase hex digits, so the 16-byte hash gives a 32-character
            ' string.
            strResult += b.ToString("x2")
        Next
        Return strResult
    End Function

    Function DeleteHtml(HTML As String, Optional ReplaceSimvol As Boolean = False) As String
        ' If a step fails, execution moves on, and the function returns whatever was last
        ' assigned.
        On Error Resume Next
        ' Protect lowercase <br> from the tag regex; it is restored after escaping, so it never
        ' becomes &lt;br&gt;.
        DeleteHtml = HTML.Replace("<br>", "[br]")
        ' Removes everything from a < to the next >, so "<b>Hi</b>" becomes "Hi", while a < with
        ' no closing > stays.
        DeleteHtml = Trim(Regex.Replace(DeleteHtml, "<[^>]*>", ""))
        If ReplaceSimvol Then DeleteHtml = ReplaceSpecSimvol(DeleteHtml)
        DeleteHtml = DeleteHtml.Replace("[br]", "<br>")
    End Function
    Function ReplaceSpecSimvol(text As String) As String
        ' & is escaped first; otherwise the & in entities added later would become &amp;, turning
        ' "&lt;" into "&amp;lt;".
        Return text.Replace("&", "&amp;").Replace("<", "&lt;").Replace(">", "&gt;").Replace("""", "&quot;").Replace("'", "&#39;").Replace("/", "&#47;").Replace("\", "&#92;").Replace(":", "&#58;").Replace("*", "&#42;").Replace("?", "&#63;").Replace("|", "&#124;")
    End Function
    Sub SaveImage(ByRef width As Integer, ByRef imgPath As String, ByRef imgName As String, pathOut As String)
        Dim img As Image = Image.FromFile(imgPath)
        Dim bmp As New Bitmap(img)
        ' Copying into a Bitmap before disposing the loaded Image frees the lock that
        ' Image.FromFile holds on the source file.
        img.Dispose()
        Dim newWidth As Integer
        Dim newHeight As Integer
        newWidth = 300
        ' Keeps the aspect ratio, so 1200x800 gives 800 / (1200 / 300) = 200.
        newHeight = bmp.Height / (bmp.Width / newWidth)
        Dim bmpOut As New Bitmap(newWidth, newHeight)
        Dim g As Graphics
        g = Graphics.FromImage(bmpOut)
        g.InterpolationMode = InterpolationMode.Default
        g.DrawImage(bmp, New Rectangle(0, 0, newWidth, newHeight))
        g.Dispose()
        bmp.Dispose()
        Dim jpgEncoder As Imaging.ImageCodecInfo = GetEncoder(ImageFormat.Jpeg)
        Dim myEncoder As System.Drawing.Imaging.Encoder = System.Drawing.Imaging.Encoder.Quality
        Dim myEncoderParameters As New EncoderParameters(1)
        Dim myEncoderParameter As New EncoderParameter(myEncoder, 100L)
        myEncoderParameters.Param(0) = myEncoderParameter
        ' pathOut is joined directly to imgName, so it must end with a path separator.
        bmpOut.Save(pathOut & imgName, jpgEncoder, myEncoderParameters)
        bmpOut.Dispose()
        myEncoderParameter.Dispose()
        myEncoderParameters.Dispose()
        jpgEncoder = Nothing
        myEncoder = Nothing
    End Sub

    Function GetEncoder(ByVal format As ImageFormat) As ImageCodecInfo
        Dim codecs As ImageCodecInfo() = ImageCodecInfo.GetImageDecoders()
        Dim codec As ImageCodecInfo
        For Each codec In codecs
            If codec.FormatID = format.Guid Then Return codec
        Next
        Return Nothing
    End Function
End Module
