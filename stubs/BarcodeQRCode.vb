' Stand-in for iTextSharp 5's BarcodeQRCode, which the served iTextSharp.LGPLv2.Core port lacks:
' ZXing.Net encodes the text, with the width and height as size hints, and the code is handed to
' iTextSharp as a one-bit image of that many points.
Imports System.Collections.Generic
Imports ZXing
Imports ZXing.QrCode

Namespace iTextSharp.text.pdf

    Public Class BarcodeQRCode
        Private ReadOnly kod As ZXing.Common.BitMatrix

        Public Sub New(ByVal content As String, ByVal width As Integer, ByVal height As Integer,
                       ByVal hints As IDictionary(Of EncodeHintType, Object))
            kod = New QRCodeWriter().encode(content, BarcodeFormat.QR_CODE, width, height, hints)
        End Sub

        ''' <summary>One bit a pixel, rows padded to whole bytes; a set bit is white.</summary>
        Public Function GetImage() As iTextSharp.text.Image
            Dim satirBayt As Integer = (kod.Width + 7) \ 8
            Dim veri(satirBayt * kod.Height - 1) As Byte
            For y = 0 To kod.Height - 1
                For x = 0 To kod.Width - 1
                    If Not kod(x, y) Then
                        veri(y * satirBayt + x \ 8) = veri(y * satirBayt + x \ 8) Or CByte(&H80 >> (x Mod 8))
                    End If
                Next
            Next
            Return iTextSharp.text.Image.GetInstance(kod.Width, kod.Height, 1, 1, veri)
        End Function
    End Class
End Namespace
