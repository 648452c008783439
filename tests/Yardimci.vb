Imports System.Reflection
Imports iTextSharp.text.pdf

''' <summary>
''' Runs the program's forms as a user would: answers their file dialogs and message boxes, and
''' reads what they write.
''' </summary>
Module Yardimci
    ''' <summary>The program folder: kodmatik.pdf, Bualani.jpg and sys4078ap.dll are here.</summary>
    Public ReadOnly Klasor As String = KodMatik.My.MyProject.Application.Info.DirectoryPath
    Public ReadOnly PdfYolu As String = IO.Path.Combine(Klasor, "kodmatik.pdf")
    Public ReadOnly DemoYolu As String = IO.Path.Combine(Klasor, "sys4078ap.dll")
    ''' <summary>The .kdm path the tests give the save dialog.</summary>
    Public ReadOnly KdmYolu As String = IO.Path.Combine(Klasor, "yeni.kdm")
    ''' <summary>Where the stand-in viewer writes the path it was handed.</summary>
    Public ReadOnly GoruntuleyiciKaydi As String = IO.Path.Combine(Klasor, "acilan.txt")
    Public ReadOnly Mesajlar As New List(Of String)
    ''' <summary>The file name the last file dialog offered.</summary>
    Public OnerilenAd As String

    Function Veri(ByVal ad As String) As String
        Return IO.Path.Combine(Klasor, "data", ad)
    End Function

    ''' <summary>
    ''' A fresh start: no layout, no KDM file, no PDF, the given demo file (none for Nothing), and
    ''' the main window loaded anew. xdg-open is a script that notes the PDF it is handed.
    ''' </summary>
    Sub Baslat(Optional ByVal demo As String = Nothing)
        Dim betik As String = IO.Path.Combine(Klasor, "xdg-open")
        IO.File.WriteAllText(betik, "#!/bin/sh" & vbLf & "echo ""$1"" > '" & GoruntuleyiciKaydi & "'" & vbLf)
        Process.Start("chmod", "+x """ & betik & """").WaitForExit()
        If Not Environment.GetEnvironmentVariable("PATH").StartsWith(Klasor) Then
            Environment.SetEnvironmentVariable("PATH", Klasor & ":" & Environment.GetEnvironmentVariable("PATH"))
        End If
        For Each dosya In {PdfYolu, DemoYolu, GoruntuleyiciKaydi, KdmYolu}
            IO.File.Delete(dosya)
        Next
        If demo IsNot Nothing Then
            IO.File.WriteAllText(DemoYolu, demo & vbCrLf)
        End If
        KodMatik.PencereSayac = 0
        KodMatik.omr_dosya = ""
        KodMatik.AnaDosyaAdi = ""
        KodMatik.TamAnaDosyaAdi = ""
        Mesajlar.Clear()
        AnaPencereyiAc()
    End Sub

    ''' <summary>Starts the main window anew, so that its Load runs again.</summary>
    Sub AnaPencereyiAc()
        KodMatik.My.MyProject.Forms.Ana.Dispose()
        KodMatik.My.MyProject.Forms.Ana.Show()
    End Sub

    ''' <summary>
    ''' Answers, in order, the file dialogs that open while the returned timer runs: a path picks
    ''' that file, Nothing or no answer left cancels. Message boxes are read into Mesajlar and
    ''' closed.
    ''' </summary>
    Function Yanitla(ParamArray yollar() As String) As Timer
        Dim sira As New Queue(Of String)(yollar)
        Dim saat As New Timer With {.Interval = 50}
        AddHandler saat.Tick,
            Sub()
                For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
                    If Not f.Visible Then
                        Continue For
                    End If
                    If f.GetType().Name = "MessageBoxForm" Then
                        Mesajlar.Add(f.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f))
                        f.Close()
                    ElseIf f.GetType().Name = "DialogForm" Then
                        Dim ad As ComboBox = f.Controls.OfType(Of ComboBox).First(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown)
                        OnerilenAd = ad.Text
                        Dim yol As String = If(sira.Count > 0, sira.Dequeue(), Nothing)
                        If yol Is Nothing Then
                            f.Controls.OfType(Of Button).First(Function(b) b.Text = "Cancel").PerformClick()
                        Else
                            ad.Text = yol
                            f.Controls.OfType(Of Button).First(Function(b) b.Text = "Open" Or b.Text = "Save").PerformClick()
                        End If
                    End If
                Next
            End Sub
        saat.Start()
        Return saat
    End Function

    ''' <summary>Reads a layout through the main window's button.</summary>
    Sub DuzenOku(ByVal satirlar As String)
        Dim yol As String = IO.Path.Combine(Klasor, "duzen.omr")
        IO.File.WriteAllText(yol, satirlar)
        Using Yanitla(yol)
            KodMatik.My.MyProject.Forms.Ana.Button1.PerformClick()
        End Using
    End Sub

    ''' <summary>Opens frmExcel on a workbook, as the main window's Excel button does.</summary>
    Function ExcelAc(ByVal calisma As String) As KodMatik.frmExcel
        Dim form As New KodMatik.frmExcel
        Using Yanitla(calisma)
            form.Show()
        End Using
        Return form
    End Function

    ''' <summary>Presses "PDF Hazırla", answering the save dialog with KdmYolu.</summary>
    Sub PdfHazirla(ByVal form As KodMatik.frmExcel)
        Using Yanitla(KdmYolu)
            form.Button2.PerformClick()
        End Using
    End Sub

    ''' <summary>The content stream of a page, decoded as the fonts encode it (CP1254).</summary>
    Function Icerik(ByVal okuyucu As PdfReader, ByVal sayfa As Integer) As String
        Return Text.Encoding.GetEncoding(1254).GetString(okuyucu.GetPageContent(sayfa))
    End Function
End Module
