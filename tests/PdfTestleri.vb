Imports System.Drawing
Imports System.Text.RegularExpressions
Imports iTextSharp.text.pdf

''' <summary>"PDF Hazırla": the pages PDFYap writes for each row of data/liste.xlsx.</summary>
Public Class PdfTestleri
    ''' <summary>Reads the layout, maps nothing more, and presses "PDF Hazırla".</summary>
    Private Function PdfYap(ByVal duzen As String) As PdfReader
        ' There is no demo file here, so the pages carry DEMO stamps. "<resim>" becomes the
        ' data/resim folder, and Nothing comes back when no PDF was written.
        Baslat()
        DuzenOku(duzen.Replace("<resim>", Veri("resim")))
        Using form = ExcelAc(Veri("liste.xlsx"))
            PdfHazirla(form)
        End Using
        Return If(IO.File.Exists(PdfYolu), New PdfReader(PdfYolu), Nothing)
    End Function

    ''' <summary>The size of each picture or drawing a page places, by its name.</summary>
    Private Function Resimler(ByVal okuyucu As PdfReader, ByVal sayfa As Integer) As List(Of String)
        Dim liste As New List(Of String)
        ' Only the page's own XObject resources are listed, one entry per name, as "subtype
        ' widthxheight" such as "/Image 85x85". A page with none gives an empty list.
        Dim nesneler = okuyucu.GetPageN(sayfa).GetAsDict(PdfName.Resources).GetAsDict(PdfName.Xobject)
        If nesneler IsNot Nothing Then
            For Each ad As PdfName In nesneler.Keys
                Dim nesne = CType(PdfReader.GetPdfObject(nesneler.Get(ad)), PdfDictionary)
                liste.Add(nesne.Get(PdfName.Subtype).ToString() & " " & Convert.ToString(nesne.Get(PdfName.Width)) & "x" & Convert.ToString(nesne.Get(PdfName.Height)))
            Next
        End If
        Return liste
    End Function

    ''' <summary>Where each shown text of the page starts, "x y (text)", in the order drawn.</summary>
    Private Function Yazilar(ByVal okuyucu As PdfReader, ByVal sayfa As Integer) As List(Of String)
        ' The pattern takes an unscaled text matrix, an optional font selection, then the shown
        ' string. Coordinates are rounded to two places, and a whole value prints bare, so 53.0
        ' reads "53".
        Return Regex.Matches(Icerik(okuyucu, sayfa), "1 0 0 1 (\S+) (\S+) Tm\s+(?:/F\d+ \d+ Tf\s+)?(\(.*?\))Tj").Cast(Of Match)().
            Select(Function(m) Math.Round(Val(m.Groups(1).Value), 2) & " " & Math.Round(Val(m.Groups(2).Value), 2) & " " & m.Groups(3).Value).ToList()
    End Function

    ''' <summary>
    ''' This single line becomes row 1 of Pencere, though its field number is 2.
    ''' </summary>
    Const AdSoyad As String = "2=M=AD SOYAD=300=350=0=200=900=12=0=0=0=0=0=Ad Soyad=0=0=0"

    <Fact>
    Sub Sayfalar_HerSatiraBirSayfa_IkinciBasistaA5()
        Baslat()
        DuzenOku(AdSoyad)
        Using form = ExcelAc(Veri("liste.xlsx"))
            PdfHazirla(form)
            Dim a4 As New PdfReader(PdfYolu)
            Assert.Equal(4, a4.NumberOfPages)
            Assert.Equal(iTextSharp.text.PageSize.A4.Height, a4.GetPageSize(4).Height)
            a4.Close()
            form.CheckBox1.Checked = True
            PdfHazirla(form)
        End Using
        Dim a5 As New PdfReader(PdfYolu)
        Assert.Equal(4, a5.NumberOfPages)
        Assert.Equal(iTextSharp.text.PageSize.A5.Height, a5.GetPageSize(1).Height)
        Assert.Empty(Mesajlar)
    End Sub

    <Fact>
    Sub Metin_HucreYerindeVeBoyundaYazilir_BosHucreYazilmaz()
        Dim okuyucu = PdfYap(AdSoyad)
        ' Each filled row puts its name at the same point in the 12 point size of column 9. The
        ' Turkish letters match because Icerik decodes CP1254.
        Assert.Contains("83.68 742.69 (Şükrü Öztürk)", Yazilar(okuyucu, 1))
        Assert.Contains("/F1 12 Tf", Icerik(okuyucu, 1))
        Assert.Contains("83.68 742.69 (İpek Ğünay)", Yazilar(okuyucu, 4))
        Assert.DoesNotContain(Yazilar(okuyucu, 3), Function(y) y.StartsWith("83.68"))
    End Sub

    <Fact>
    Sub Barkod_Code128VeQROkunur_QRAlaniDoldurur()
        Dim okuyucu = PdfYap(
            "3=K=BARKOD=400=500=0=200=600=Code 128=0=0=0=0=0=Barkod=0=0=0" & vbCrLf &
            "4=K=QR=400=700=0=1000=1300=QR=0=0=0=0=0=Barkod=0=0=0")
        ' The QR code is one 85 by 85 one-bit image, since BarcodeQRCode sizes the image by
        ' ZXing's matrix.
        Assert.Contains("/Image 85x85", Resimler(okuyucu, 1))
        Dim resim As String = IO.Path.Combine(Klasor, "sayfa")
        ' Page 1 is rendered at 300 dpi, and each format is sought alone, so the two codes are
        ' decoded separately. ?.Text turns a failed decode into Nothing, which fails the check
        ' instead of throwing.
        Process.Start("pdftoppm", "-r 300 -png -f 1 -l 1 """ & PdfYolu & """ """ & resim & """").WaitForExit()
        Using sayfa As New Bitmap(resim & "-1.png")
            For Each tur In {ZXing.BarcodeFormat.CODE_128, ZXing.BarcodeFormat.QR_CODE}
                Dim okur As New ZXing.BarcodeReader
                okur.Options.TryHarder = True
                okur.Options.PossibleFormats = {tur}
                Assert.Equal("ABC123", okur.Decode(sayfa)?.Text)
            Next
        End Using
    End Sub

    <Fact>
    Sub Resim_OnceJpgSonraPngYoksaHicbirSey()
        Dim okuyucu = PdfYap("5=R=RESIM=600=800=0=200=400=<resim>=0=0=0=0=0=Resim=0=0=0")
        ' Column 9 names the picture folder. Rows 1 and 2 give pictures of different sizes, and
        ' row 3 gives none.
        Assert.Equal({"/Image 40x20"}, Resimler(okuyucu, 1))
        Assert.Equal({"/Image 30x30"}, Resimler(okuyucu, 2))
        Assert.Empty(Resimler(okuyucu, 3))
    End Sub

    <Fact>
    Sub BaloncukAlani_1EKDegerlerindeTumAlaniIsaretler()
        ' Both fields have 1 in column 16, but only KATILDI is mapped, and each page except page 3
        ' holds one 8 by 8 image.
        Dim okuyucu = PdfYap("6=N=KATILDI=20=22=0=3=5=0=GA=0=0=0=0=Katildi=1=0=0" & vbCrLf & "7=N=ESLENMEDI=30=32=0=3=5=0=GA=0=0=0=0=0=1=0=0")
        Assert.Equal({"/Image 8x8"}, Resimler(okuyucu, 1))
        Assert.Equal({"/Image 8x8"}, Resimler(okuyucu, 2))
        Assert.Empty(Resimler(okuyucu, 3))
        Assert.Equal({"/Image 8x8"}, Resimler(okuyucu, 4))
    End Sub

    <Fact>
    Sub Kodlama_HerYondeKarakterinSirasiBaloncukSatiriniSecer()
        Dim okuyucu = PdfYap(String.Join(vbCrLf,
            "1=N=GA=10=20=0=3=8=0=GA=ABCD=0=0=0=Kod=0=0=11",
            "2=N=GY=10=20=0=13=18=0=GY=ABCD=0=0=0=Kod=0=0=1",
            "3=N=LA=20=30=0=3=8=0=LA=ABCD=0=0=0=Kod=0=0=1",
            "4=N=LY=20=30=0=13=18=0=LY=ABCD=0=0=0=Kod=0=0=1",
            "5=N=AG=40=50=0=3=8=0=AG=ABCD=0=0=0=Kod=0=0=1",
            "6=N=KISA=45=55=0=3=4=0=GA=ABCD=0=0=0=Kod=0=0=1",
            "7=N=NO=50=60=0=3=8=0=GA=0123456789=0=0=1=No=0=0=1",
            "8=N=BOS=60=70=0=3=8=0=GA= =0=0=0=Kod=0=0=1"))
        ' Row 1 holds "A*C", which the set ABCD makes "ADC", and No 12345, which becomes "012345".
        Dim isaretler = Yazilar(okuyucu, 1).Where(Function(y) Not y.EndsWith("(DEMO)")).ToList()
        ' In GA each character moves 12 points right and its place in ABCD 12 points down: A at
        ' 714.88, C at 690.88, D at 678.88. Only this field, with 11 in column 18, also writes the
        ' letters at 726.88. GY and LY mirror x (197, 185, 173), and LA and LY count upward from
        ' 498.88. KISA spans two columns, so only A and D are marked, and the one-space set marks
        ' nothing.
        Assert.Equal({"53 714.88 (l)", "53 726.88 (A)", "65 678.88 (l)", "65 726.88 (D)", "77 690.88 (l)", "77 726.88 (C)",
                      "197 714.88 (l)", "185 678.88 (l)", "173 690.88 (l)",
                      "53 498.88 (l)", "65 534.88 (l)", "77 522.88 (l)",
                      "197 498.88 (l)", "185 534.88 (l)", "173 522.88 (l)",
                      "53 354.88 (l)", "101 354.88 (l)", "101 354.88 (l)",
                      "53 294.88 (l)", "65 258.88 (l)",
                      "53 234.88 (l)", "65 222.88 (l)", "77 210.88 (l)", "89 198.88 (l)", "101 186.88 (l)", "113 174.88 (l)"},
                     isaretler)
    End Sub

    <Fact>
    Sub Hatalar_EksikBaslikVeYazilamayanPdf()
        PdfYap(AdSoyad.Replace("Ad Soyad", "Yok"))
        Assert.Equal({"Lütfen Excel sütun başlıklarını kontrol ediniz. Uygun sütun başlığını seçerek devam ediniz."}, Mesajlar)
        Assert.False(IO.File.Exists(PdfYolu))
        ' The single layout line is row 1, so this maps it without rereading. A directory at the
        ' PDF's path then keeps the file from being written, and Finally removes it for later
        ' tests.
        KodMatik.Pencere(1, 15) = "Ad Soyad"
        IO.Directory.CreateDirectory(PdfYolu)
        Try
            Using form = ExcelAc(Veri("liste.xlsx"))
                PdfHazirla(form)
            End Using
        Finally
            IO.Directory.Delete(PdfYolu)
        End Try
        ' Baslat is not called again, so Mesajlar still holds the first warning and only the last
        ' message is checked.
        Assert.Equal("Lütfen kodmatik.pdf isimli dosyayı kapatınız, daha sonra devam ediniz.", Mesajlar.Last())
    End Sub

    <Fact>
    Sub Goruntuleyici_YazilanPdfiAcar()
        PdfYap(AdSoyad).Close()
        ' The xdg-open script Baslat put first on PATH runs on its own, so the test polls up to 50
        ' times, 100 ms apart, for the file it writes.
        For i = 1 To 50
            If IO.File.Exists(GoruntuleyiciKaydi) Then Exit For
            Threading.Thread.Sleep(100)
        Next
        Assert.Equal(PdfYolu, IO.File.ReadAllText(GoruntuleyiciKaydi).Trim())
    End Sub
End Class
