Imports System.Text.RegularExpressions
Imports iTextSharp.text.pdf

''' <summary>The demo allowance read at start from sys4078ap.dll, and what PDFYap does with it.</summary>
Public Class DemoTestleri
    ''' <summary>PDFYap's format: 20 digits, the allowance at places 12, 3 and 7, then their sum.</summary>
    Private Function DemoKodu(ByVal kalan As String, Optional ByVal toplamaEk As Integer = 0) As String
        ' Places 12, 3 and 7 are indexes 11, 2 and 6. For "003" the base digits there (2, 1, 1)
        ' become 0, 0 and 3, so the 20 digits sum to 30 - 4 + 3 = 29 and the code ends in "29",
        ' which Ana_Load accepts and reads back as 3.
        Dim kod As Char() = "12121212121212121212".ToCharArray()
        kod(11) = kalan(0)
        kod(2) = kalan(1)
        kod(6) = kalan(2)
        Return New String(kod) & (kod.Sum(Function(c) Val(c)) + toplamaEk)
    End Function

    ''' <summary>
    ''' Label9 of the default Ana instance shows the allowance its Load found in the file.
    ''' </summary>
    Private Function Kalan() As String
        Return KodMatik.My.MyProject.Forms.Ana.Label9.Text
    End Function

    Private Function PdfHazirlaVeOku() As PdfReader
        DuzenOku("2=M=AD SOYAD=300=350=0=200=900=12=0=0=0=0=0=Ad Soyad=0=0=0")
        Using form = ExcelAc(Veri("liste.xlsx"))
            PdfHazirla(form)
        End Using
        Return New PdfReader(PdfYolu)
    End Function

    <Fact>
    Sub HakYok_SifirGosterir_HerSayfayaIkiDemoBasar()
        Baslat()
        Assert.Equal("0", Kalan())
        Dim okuyucu = PdfHazirlaVeOku()
        Assert.Equal(4, okuyucu.NumberOfPages)
        For sayfa = 1 To 4
            Assert.Equal(2, Regex.Matches(Icerik(okuyucu, sayfa), "\(DEMO\)Tj").Count)
        Next
    End Sub

    ''' <summary>
    ''' The test expects two pages and an allowance of 1, and the 1 survives a reload that reads
    ''' only the file.
    ''' </summary>
    <Fact>
    Sub UcHak_IkiSayfaYazar_KalanDosyayaVeSonrakiAcilisaGecer()
        Baslat(DemoKodu("003"))
        Assert.Equal("3", Kalan())
        Dim okuyucu = PdfHazirlaVeOku()
        Assert.Equal(2, okuyucu.NumberOfPages)
        Assert.DoesNotContain("(DEMO)", Icerik(okuyucu, 1))
        Assert.Equal("1", Kalan())
        AnaPencereyiAc()
        Assert.Equal("1", Kalan())
    End Sub

    <Fact>
    Sub ToplamiTutmayanDosya_HakYokGibidir()
        ' For "003" the tail becomes "30" instead of "29", so the sum check fails, the label stays
        ' 0 and Demomu is 1.
        Baslat(DemoKodu("003", 1))
        Assert.Equal("0", Kalan())
        Assert.Equal(1, KodMatik.Demomu)
    End Sub
End Class
