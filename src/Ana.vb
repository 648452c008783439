Public Class Ana

    ''' <summary>
    ''' Shows the remaining demo allowance from sys4078ap.dll, which PDFYap writes: 20 digits with
    ''' the allowance at places 12, 3 and 7, then the digit sum of the 20. A missing file or a sum
    ''' that doesn't match shows 0. Pages left make demo mode 2, none demo mode 1.
    ''' </summary>
    Private Sub Ana_Load(sender As Object, e As EventArgs) Handles Me.Load
        Dim Dosyaaddi As String = My.Application.Info.DirectoryPath & "\sys4078ap.dll"
        Dim code As String = ""
        Dim toplam As Integer = 0
        Label9.Text = "0"
        If System.IO.File.Exists(Dosyaaddi) Then
            code = System.IO.File.ReadAllText(Dosyaaddi).Split({vbCr, vbLf}, StringSplitOptions.None)(0)
        End If
        If Len(code) > 20 Then
            For i = 1 To 20
                toplam = toplam + Val(Mid(code, i, 1))
            Next
            If Mid(code, 21) = toplam.ToString Then
                Label9.Text = Val(Mid(code, 12, 1) + Mid(code, 3, 1) + Mid(code, 7, 1)).ToString
            End If
        End If
        If Val(Label9.Text) > 0 Then
            Demomu = 2
        Else
            Demomu = 1
        End If
    End Sub

    ''' <summary>
    ''' Reads the OMR / FMT layout into Pencere: one field per non-empty line, its k-th "="
    ''' separated value into column k.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        OpenFileDialog1.Filter = "OMR / FMT Dosyaları (*.omr,*.fmt)|*.omr;*.fmt|All Files (*.*)|*.*"
        OpenFileDialog1.FilterIndex = 1
        OpenFileDialog1.FileName = ""
        If OpenFileDialog1.ShowDialog = System.Windows.Forms.DialogResult.OK Then
            omr_dosya = OpenFileDialog1.FileName
            PencereSayac = 0
            For Each satir As String In System.IO.File.ReadAllLines(omr_dosya)
                If Trim(satir) <> "" Then
                    PencereSayac = PencereSayac + 1
                    Dim degerler() As String = Split(satir, "=")
                    For k = 1 To 18
                        Pencere(PencereSayac, k) = If(k <= degerler.Length, degerler(k - 1), Nothing)
                    Next
                End If
            Next
        End If
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Using excel As New frmExcel
            excel.ShowDialog()
        End Using
    End Sub
End Class
