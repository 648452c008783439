Imports System.Drawing
Imports System.Reflection

''' <summary>The layout read on the main window, and the Excel form's boxes, mapping and save.</summary>
Public Class DuzenTestleri
    ''' <summary>
    ''' The six non-empty lines have a blank one between the second and third, so the count of 6
    ''' shows that empty lines take no row.
    ''' </summary>
    Const Duzen As String =
        "1=N=OGRENCI NO=5=14=0=3=12=0=GA=0123456789=0=0=1=0=0=0=11" & vbCrLf &
        "2=M=AD SOYAD=300=350=0=200=900=12=0=0=0=0=0=0=0=0=0" & vbCrLf &
        vbCrLf &
        "3=N=BOS=25=30=0=3=10=0=GA=AB=0=0=0=0=0=0=0" & vbCrLf &
        "4=R=RESIM=600=800=0=200=400=resim=0=0=0=0=0=0=0=0=0" & vbCrLf &
        "5=K=BARKOD=400=500=0=200=600=Code 128=0=0=0=0=0=0=0=0=0" & vbCrLf &
        "6=N=KATILDI=20=22=0=3=5=0=GA=0=0=0=0=0=1=0=0" & vbCrLf

    <Fact>
    Sub Duzen_HerDoluSatirBirAlandir()
        Baslat()
        DuzenOku(Duzen)
        Assert.Equal(6, KodMatik.PencereSayac)
        Assert.Equal(IO.Path.Combine(Klasor, "duzen.omr"), KodMatik.omr_dosya)
        ' Row 3 is the BOS line because rows count only non-empty lines, from 1. Columns start at
        ' 1 with the line's first value.
        Assert.Equal({"3", "N", "BOS", "25", "30", "0", "3", "10", "0", "GA", "AB", "0", "0", "0", "0", "0", "0", "0"},
                     Enumerable.Range(1, 18).Select(Function(k) KodMatik.Pencere(3, k)))
        Assert.Equal("1", KodMatik.Pencere(6, 16))
    End Sub

    <Fact>
    Sub Kutular_SutunAlabilenAlanlarYukaridanGosterilir()
        Baslat()
        DuzenOku(Duzen)
        Using form = ExcelAc(Veri("liste.xlsx"))
            Dim kutular = Enumerable.Range(1, 6).Select(Function(i) form.Controls("TextBox" & i)).ToList()
            ' The test expects five boxes for six fields: BOS (field 3) gets none, and the others
            ' fill TextBox1 to TextBox5 with no gap, so TextBox6 stays hidden. The bracketed kind
            ' and the colour follow column 2 (N, M, R, K), and the trailing 0 is column 15, the
            ' mapped Excel column.
            Assert.Equal({"(Kodlanacak) OGRENCI NO = 0", "(Metin) AD SOYAD = 0", "(Resim) RESIM = 0",
                          "(Barkod) BARKOD = 0", "(Kodlanacak) KATILDI = 0"},
                         kutular.Take(5).Select(Function(k) k.Text))
            Assert.Equal({Color.LightYellow, Color.Aquamarine, Color.PaleGreen, Color.Bisque, Color.LightYellow},
                         kutular.Take(5).Select(Function(k) k.BackColor))
            Assert.True(kutular.Take(5).All(Function(k) k.Visible))
            Assert.False(kutular(5).Visible)
        End Using
    End Sub

    <Fact>
    Sub Eslestirme_ListeKutusundanBirakilanBaslikAlaninSutunuOlur()
        Baslat()
        DuzenOku(Duzen)
        Using form = ExcelAc(Veri("liste.xlsx"))
            Dim yazi As Control = form.TextBox2
            Dim gizli = BindingFlags.NonPublic Or BindingFlags.Instance
            Dim yabanci As New DragEventArgs(New DataObject("metin"), 0, 0, 0, DragDropEffects.All, DragDropEffects.None)
            ' OnDragEnter and OnDragDrop are protected, so reflection raises them. A plain string
            ' is refused, while data wrapping ListBox1 is taken as a copy and its selected item
            ' becomes column 15 of the box's field.
            GetType(Control).GetMethod("OnDragEnter", gizli).Invoke(yazi, {yabanci})
            Assert.Equal(DragDropEffects.None, yabanci.Effect)

            form.ListBox1.SelectedItem = "Ad Soyad"
            Dim liste As New DragEventArgs(New DataObject(form.ListBox1), 0, 0, 0, DragDropEffects.All, DragDropEffects.None)
            GetType(Control).GetMethod("OnDragEnter", gizli).Invoke(yazi, {liste})
            Assert.Equal(DragDropEffects.Copy, liste.Effect)
            GetType(Control).GetMethod("OnDragDrop", gizli).Invoke(yazi, {liste})
            Assert.Equal("AD SOYAD = Ad Soyad", yazi.Text)
            Assert.Equal("Ad Soyad", KodMatik.Pencere(2, 15))
        End Using
    End Sub

    <Fact>
    Sub Kaydet_IlkSeferYolSorarSonrakilerAyniDosyayaYazar()
        Baslat()
        DuzenOku(Duzen)
        Using form = ExcelAc(Veri("liste.xlsx"))
            PdfHazirla(form)
            Assert.Equal("yenidosya.kdm", OnerilenAd)
            Assert.Equal("KDM Dosyası: " & KdmYolu, KodMatik.My.MyProject.Forms.Ana.Label4.Text)
            Dim ilk As String = IO.File.ReadAllText(KdmYolu)
            KodMatik.Pencere(2, 15) = "Ad Soyad"
            OnerilenAd = Nothing
            ' Yanitla with no answers would cancel any dialog and set OnerilenAd, so its staying
            ' Nothing shows the second save asked for no path.
            Using Yanitla()
                form.Button2.PerformClick()
            End Using
            Assert.Null(OnerilenAd)
            ' The second save keeps the first text up to its final CRLF and adds field 2's new
            ' mapping as an E line, ending again with a blank line.
            Assert.Equal(ilk.Remove(ilk.Length - 2) & "E=2=Ad Soyad" & vbCrLf & vbCrLf, IO.File.ReadAllText(KdmYolu))
            ' The M, R and K lines carry columns 4, 5, 7, 8 and 9 of their layout lines (300, 350,
            ' 200, 900, 12 for AD SOYAD). BOS appears in no line.
            Assert.Equal(String.Join(vbCrLf, KodMatik.omr_dosya, "", "0", "0/0",
                                     "M=2=AD SOYAD=300=350=200=900=12",
                                     "R=4=RESIM=600=800=200=400=resim",
                                     "K=5=BARKOD=400=500=200=600=Code 128",
                                     "P=1=0111", "P=6=100", "", ""), ilk)
        End Using
    End Sub

    <Fact>
    Sub Kaydet_DuzenYokkenUyarirVeHicbirSeyYazmaz()
        Baslat()
        Using form = ExcelAc(Veri("liste.xlsx"))
            PdfHazirla(form)
        End Using
        Assert.Equal({"Lütfen, önce OMR / FMT dosyası seçin."}, Mesajlar)
        ' Baslat deleted both files first, so their absence shows the warning ended the run before
        ' anything was written.
        Assert.False(IO.File.Exists(KdmYolu))
        Assert.False(IO.File.Exists(PdfYolu))
    End Sub
End Class
