Imports ImageMagick

Public Module Common
    ''' <summary>
    ''' The encoding of the favorites files and the ini: UTF-8 without a byte order mark.
    ''' </summary>
    Public ReadOnly enc As Text.Encoding = New Text.UTF8Encoding(False)

    ''' <summary>
    ''' The path if it is an existing folder, else the fallback.
    ''' </summary>
    Public Function getValidDir(path As String, fallback As String) As String
        Return If(IO.Directory.Exists(path), path, fallback)
    End Function

    ''' <summary>
    ''' The output file extension, without the dot.
    ''' </summary>
    Public Function getImageExtension(format As MagickFormat) As String
        Select Case format
            Case MagickFormat.Jpeg
                Return "jpg"
            Case MagickFormat.Tiff
                Return "tif"
            Case Else
                Return format.ToString().ToLower()
        End Select
    End Function

    ''' <summary>
    ''' Shows a page with the extension in upper case, sized to the box.
    ''' </summary>
    Public Sub showImageIcon(box As PictureBox, extension As String)
        Dim bmp As New Bitmap(box.Width, box.Height)
        Dim fold As Integer = box.Width \ 4
        Dim page As Point() = {New Point(4, 1), New Point(box.Width - fold, 1), New Point(box.Width - 5, fold), New Point(box.Width - 5, box.Height - 2), New Point(4, box.Height - 2)}
        Using g As Graphics = Graphics.FromImage(bmp)
            g.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias
            g.FillPolygon(Brushes.White, page)
            g.DrawPolygon(Pens.DimGray, page)
            g.DrawLines(Pens.DimGray, {New Point(box.Width - fold, 1), New Point(box.Width - fold, fold), New Point(box.Width - 5, fold)})
            Using font As New Font(box.Font.FontFamily, box.Height / 6.0F, FontStyle.Bold)
                TextRenderer.DrawText(g, extension.ToUpper(), font, New Rectangle(0, fold, box.Width, box.Height - fold), Color.SteelBlue, TextFormatFlags.HorizontalCenter Or TextFormatFlags.VerticalCenter)
            End Using
        End Using
        box.Image = bmp
    End Sub
End Module
