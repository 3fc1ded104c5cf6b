''' <summary>
''' Writes a bitmap as a JPEG file through System.Drawing's JPEG encoder at a chosen quality.
''' </summary>
Public Class JPEGEncoder

    ''' <summary>
    ''' quality runs from 0 to 100, as the encoder's Quality parameter takes it.
    ''' </summary>
    Public Shared Sub SaveJpeg(ByVal fileName As String, ByVal image As Drawing.Bitmap, ByVal quality As Long)
        Dim jpegCodec As Drawing.Imaging.ImageCodecInfo = Nothing
        For Each codec As Drawing.Imaging.ImageCodecInfo In Drawing.Imaging.ImageCodecInfo.GetImageEncoders()
            If codec.MimeType = "image/jpeg" Then jpegCodec = codec
        Next
        Dim parameters As New Drawing.Imaging.EncoderParameters(1)
        parameters.Param(0) = New Drawing.Imaging.EncoderParameter(Drawing.Imaging.Encoder.Quality, quality)
        image.Save(fileName, jpegCodec, parameters)
        parameters.Dispose()
    End Sub

End Class
