''' <summary>Start, the Excel form's workbook list, and its Çıkış button.</summary>
Public Class ProgramTestleri
    <Fact>
    Sub AnaPencereProgramin_AnaFormudur()
        Dim uygulama As New KodMatik.My.MyApplication
        Dim gizli = Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance
        ' OnCreateMainForm and MainForm are not public, so reflection runs the startup step and
        ' reads the form it chose.
        uygulama.GetType().GetMethod("OnCreateMainForm", gizli).Invoke(uygulama, Nothing)
        Assert.Same(KodMatik.My.MyProject.Forms.Ana, uygulama.GetType().GetProperty("MainForm", gizli).GetValue(uygulama))
    End Sub

    <Theory>
    <InlineData("liste.xlsx")>
    <InlineData("liste.xls")>
    Sub Excel_IlkSayfaninBasliklariniListeler(ByVal calisma As String)
        Baslat()
        Using form = ExcelAc(Veri(calisma))
            ' Both formats must list the first sheet's heading row in column order.
            Assert.Equal({"No", "Ad Soyad", "Barkod", "Resim", "Katildi", "Kod"}, form.ListBox1.Items.Cast(Of String)())
        End Using
    End Sub

    <Fact>
    Sub Excel_VeriSatiriOlmayanSayfa_HicbirSeyListelemez()
        Baslat()
        Using form = ExcelAc(Veri("bos.xlsx"))
            Assert.Empty(form.ListBox1.Items)
        End Using
    End Sub

    <Fact>
    Sub Excel_IptalVeCikis_FormuKapatir()
        Baslat()
        ' Nothing makes Yanitla cancel the workbook dialog, after which the form is expected to be
        ' disposed.
        Dim iptal = ExcelAc(Nothing)
        Assert.True(iptal.IsDisposed)
        Dim form = ExcelAc(Veri("liste.xlsx"))
        form.Button1.PerformClick()
        Assert.True(form.IsDisposed)
    End Sub
End Class
