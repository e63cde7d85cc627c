Namespace Global.NetImaging

    ''' <summary>
    ''' Gives a thumbnail of a file: an image file scaled to fit, any other file its associated
    ''' icon drawn at the requested size.
    ''' </summary>
    Public Class ThumbnailProvider

        ''' <summary>
        ''' Message is set only on the icon branch and on failure; after a successful image-file
        ''' thumbnail it keeps whatever value the caller passed in.
        ''' </summary>
        Public Enum GetThumnailMessage_e
            CouldNotExtract
            PreviewOnlyExtracted
        End Enum

        Public Function GetThumbnail(ByVal Path As String, ByVal Width As Integer, ByVal Height As Integer, ByRef Message As GetThumnailMessage_e) As Image
            Try
                If IO.File.Exists(Path) = False Then
                    Message = GetThumnailMessage_e.CouldNotExtract
                    Return Nothing
                End If

                Dim thumbnail As New Bitmap(Width, Height)
                Using g As Graphics = Graphics.FromImage(thumbnail)
                    ' UCase makes the extension match case-insensitive, and a file with no
                    ' extension falls to Case Else.
                    Select Case UCase(IO.Path.GetExtension(Path))
                        Case ".PNG", ".JPG", ".JPEG", ".BMP", ".GIF"
                            ' Read through a stream: the file name may hold "\" separators.
                            Using ms As New IO.MemoryStream(IO.File.ReadAllBytes(Path)), img As Image = Image.FromStream(ms)
                                ' Both divisions are floating-point, and the smaller ratio keeps
                                ' the aspect ratio: a 400x200 image in 100x100 gives scale 0.25,
                                ' so it is drawn 100x50.
                                Dim scale As Double = Math.Min(Width / img.Width, Height / img.Height)
                                Dim w As Integer = CInt(img.Width * scale), h As Integer = CInt(img.Height * scale)
                                ' Integer division centres the image, so the 100x50 example is
                                ' drawn at (0, 25) and the unused bands keep the bitmap's initial
                                ' fill.
                                g.DrawImage(img, (Width - w) \ 2, (Height - h) \ 2, w, h)
                            End Using
                        Case Else
                            Using ico As Icon = Icon.ExtractAssociatedIcon(Path)
                                ' The icon is stretched to the whole rectangle, so its aspect
                                ' ratio is not kept.
                                g.DrawIcon(ico, New Rectangle(0, 0, Width, Height))
                            End Using
                            Message = GetThumnailMessage_e.PreviewOnlyExtracted
                    End Select
                End Using
                Return thumbnail
            Catch ex As Exception
                Message = GetThumnailMessage_e.CouldNotExtract
                Return Nothing
            End Try
        End Function

    End Class

End Namespace
