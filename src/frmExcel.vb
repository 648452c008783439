' Binds the columns of an Excel sheet to the layout fields held in the shared Pencere table, then
' renders one PDF page per sheet row with text, barcodes, pictures and marked answer bubbles. On
' load, the workbook is opened through DAO to list its column headers, and one colored TextBox is
' shown for each printable field. Dragging a header from ListBox1 onto a box stores that header in
' column 15 of the field's Pencere row. Button2 writes the layout and bindings to a .kdm text file
' and then calls PDFYap, which rereads the sheet, checks every bound header, writes kodmatik.pdf
' next to the program and opens it. The arrays textler and sayilar link each visible box number to
' its field label and Pencere row, so PencereAyarla must run before any drop.
Imports Microsoft.Office.Interop.Access.Dao
Imports iTextSharp.text
Imports iTextSharp.text.pdf
Public Class frmExcel
    Dim suruklebirak As String = ""
    ''' <summary>
    ''' Indexed by visible box number 1 to 40, with index 0 unused. It holds the label of the field
    ''' shown in TextBoxN; PencereAyarla fills it and the drop handler reads it to rebuild the box
    ''' text.
    ''' </summary>
    Dim textler(40) As String
    ''' <summary>
    ''' Same indexing as textler, but it holds the Pencere row of the field behind each box, so a
    ''' drop on TextBoxN writes to the right row even when hidden fields shift the numbering.
    ''' </summary>
    Dim sayilar(40) As String
    ''' <summary>
    ''' Full path of the workbook picked in ExcelAc; PDFYap reopens this same file, so the sheet
    ''' read for printing is the one whose headers were listed.
    ''' </summary>
    Dim ExcelDosyaAdi As String = ""
    ''' <summary>
    ''' Places the form at the screen's top-left, wires the list's MouseDown to start a drag, loads
    ''' the column headers, then lays out the field boxes.
    ''' </summary>
    Private Sub frmExcel_Load(sender As Object, e As EventArgs) Handles Me.Load
        Me.Left = 0
        Me.Top = 0
        AddHandler ListBox1.MouseDown, AddressOf FareAsagi
        ExcelAc()
        PencereAyarla()
    End Sub

    ''' <summary>
    ''' Starts a copy drag whose data is the ListBox control itself rather than a string; the drop
    ''' handler reads lb.Text, the item selected in the list when the drop happens.
    ''' </summary>
    Private Sub FareAsagi()
        suruklebirak = ListBox1.Text
        ListBox1.DoDragDrop(ListBox1, DragDropEffects.Copy)
    End Sub

    ''' <summary>
    ''' Asks for a workbook and fills ListBox1 with the header names of its first sheet; cancelling
    ''' the dialog closes the form.
    ''' </summary>
    Private Sub ExcelAc()

        OpenFileDialog1.Filter = "Excel Dosyaları (*.xls,*.xlsx)|*.xls;*.xlsx|All Files (*.*)|*.*"
        OpenFileDialog1.FilterIndex = 1
        OpenFileDialog1.FileName = ""
        DosyaActan = True
        ListBox1.Items.Clear()
        ' DAO opens the workbook as a database through the "Excel 5.0;" connect string, so
        ' TableDefs(0) is the first sheet and each field name is a column header taken from the
        ' sheet's first row.
        Dim dbE As DBEngine = New DBEngine()
        Dim i As Integer
        If OpenFileDialog1.ShowDialog = System.Windows.Forms.DialogResult.OK Then
            ExcelDosyaAdi = OpenFileDialog1.FileName
            Dim dbE1 As Database
            Dim rs As Recordset
            dbE1 = dbE.OpenDatabase(ExcelDosyaAdi,,, "Excel 5.0;")
            rs = dbE1.OpenRecordset(dbE1.TableDefs(0).Name)
            If Not rs Is Nothing Then
                With rs
                    ' Headers are listed only when the sheet has at least one data row; a sheet
                    ' with headers but no rows leaves the list empty.
                    If (.EOF And .BOF) = False Then
                        For i = 0 To .Fields.Count - 1
                            ListBox1.Items.Add(.Fields.Item(i).Name)
                        Next
                    End If
                End With
            End If

            rs = Nothing

            dbE1.Close()
            dbE1 = Nothing
        Else
            ' ExcelAc is called from Load, so a cancelled dialog closes the form as it opens.
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' Shows one TextBox for each field that can take a column, packing them into TextBox1,
    ''' TextBox2 and onward in Pencere order, and records which field each box stands for.
    ''' </summary>
    Private Sub PencereAyarla()
        Dim pencereAdi As String = ""
        Dim gorsunmu As Boolean = False
        Dim i, sayac As Integer
        ' All boxes up to PencereSayac are hidden first, because the second loop shows boxes only
        ' for fields that qualify and may fill fewer of them.
        For i = 1 To PencereSayac
            Dim ctrl As Control = Me.Controls.Item("TextBox" & i)
            ctrl.Visible = False
        Next
        sayac = 0
        For i = 1 To PencereSayac
            Dim renk As Color = New Color
            Dim ctrl As Control = Me.Controls.Item("TextBox" & i)
            Dim onek As String = ""
            ' Column 2 of a Pencere row is the field kind. N fields appear only when column 16 is
            ' "1" or column 18 is positive; M, R and K fields always appear; any other kind gets
            ' no box.
            Select Case Pencere(i, 2)
                Case "N"
                    If Pencere(i, 16) = "1" Or Val(Pencere(i, 18)) > 0 Then
                        pencereAdi = Pencere(i, 3)
                        sayac = sayac + 1
                        gorsunmu = True
                    End If
                    renk = Color.LightYellow

                    onek = "(Kodlanacak) "
                Case "M"
                    pencereAdi = Pencere(i, 3)
                    sayac = sayac + 1
                    gorsunmu = True
                    renk = Color.Aquamarine
                    onek = "(Metin) "

                Case "R"
                    pencereAdi = Pencere(i, 3)
                    sayac = sayac + 1
                    gorsunmu = True
                    renk = Color.PaleGreen
                    onek = "(Resim) "
                Case "K"
                    pencereAdi = Pencere(i, 3)
                    sayac = sayac + 1
                    gorsunmu = True
                    renk = Color.Bisque
                    onek = "(Barkod) "
            End Select
            ' sayac is the number of boxes filled so far. For example, with rows N (not
            ' qualifying), M and K, the M row lands in TextBox1 and the K row in TextBox2, so
            ' sayilar(1) = 2 and sayilar(2) = 3.
            ctrl = Me.Controls.Item("TextBox" & sayac)
            If gorsunmu = True Then
                textler(sayac) = pencereAdi
                sayilar(sayac) = i

                ' The box text shows the kind prefix, the field label and the bound column from
                ' column 15, where "0" marks a field with no column yet.
                ctrl.Text = onek & pencereAdi & " = " & Pencere(i, 15)
                ctrl.Visible = True
                ctrl.BackColor = renk
            End If
            If Pencere(i, 15) <> "0" Then

                pencereAdi = onek & pencereAdi & " = " & Pencere(i, 15)
            End If
            ' Reset so that a following row that does not qualify is not shown with the values
            ' left over from this one.
            gorsunmu = False
        Next
    End Sub


    ''' <summary>
    ''' Accepts a drag only when it carries a ListBox, as FareAsagi sends, and switches the target
    ''' to a single border as feedback; DragLeave and DragDrop set it back.
    ''' </summary>
    Private Sub TextBox_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles TextBox1.DragEnter, TextBox2.DragEnter, TextBox3.DragEnter, TextBox4.DragEnter, TextBox5.DragEnter, TextBox6.DragEnter,
    TextBox7.DragEnter, TextBox8.DragEnter, TextBox9.DragEnter, TextBox10.DragEnter, TextBox11.DragEnter, TextBox12.DragEnter, TextBox13.DragEnter, TextBox14.DragEnter, TextBox15.DragEnter, TextBox16.DragEnter,
    TextBox17.DragEnter, TextBox18.DragEnter, TextBox19.DragEnter, TextBox20.DragEnter, TextBox21.DragEnter, TextBox22.DragEnter, TextBox23.DragEnter, TextBox24.DragEnter,
    TextBox25.DragEnter, TextBox26.DragEnter, TextBox27.DragEnter, TextBox28.DragEnter, TextBox29.DragEnter, TextBox30.DragEnter, TextBox31.DragEnter, TextBox32.DragEnter,
    TextBox33.DragEnter, TextBox34.DragEnter, TextBox35.DragEnter, TextBox36.DragEnter, TextBox37.DragEnter, TextBox38.DragEnter, TextBox39.DragEnter, TextBox40.DragEnter
        If e.Data.GetDataPresent(GetType(ListBox)) Then
            e.Effect = DragDropEffects.Copy
            ' sender is typed Object, so BorderStyle, Text and name are resolved late-bound at run
            ' time on the TextBox that raised the event.
            sender.BorderStyle = BorderStyle.FixedSingle
        Else
            e.Effect = DragDropEffects.None
        End If
    End Sub

    Private Sub TextBox_DragLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox1.DragLeave, TextBox2.DragLeave, TextBox3.DragLeave, TextBox4.DragLeave, TextBox5.DragLeave, TextBox6.DragLeave,
    TextBox7.DragLeave, TextBox8.DragLeave, TextBox9.DragLeave, TextBox10.DragLeave, TextBox11.DragLeave, TextBox12.DragLeave, TextBox13.DragLeave, TextBox14.DragLeave, TextBox15.DragLeave, TextBox16.DragLeave,
    TextBox17.DragLeave, TextBox18.DragLeave, TextBox19.DragLeave, TextBox20.DragLeave, TextBox21.DragLeave, TextBox22.DragLeave, TextBox23.DragLeave, TextBox24.DragLeave,
    TextBox25.DragLeave, TextBox26.DragLeave, TextBox27.DragLeave, TextBox28.DragLeave, TextBox29.DragLeave, TextBox30.DragLeave, TextBox31.DragLeave, TextBox32.DragLeave,
    TextBox33.DragLeave, TextBox34.DragLeave, TextBox35.DragLeave, TextBox36.DragLeave, TextBox37.DragLeave, TextBox38.DragLeave, TextBox39.DragLeave, TextBox40.DragLeave
        ' Restores the border changed in DragEnter when the drag moves off the box without
        ' dropping.
        sender.BorderStyle = BorderStyle.Fixed3D
    End Sub

    Private Sub TextBox_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles TextBox1.DragDrop, TextBox2.DragDrop, TextBox3.DragDrop, TextBox4.DragDrop, TextBox5.DragDrop, TextBox6.DragDrop,
    TextBox7.DragDrop, TextBox8.DragDrop, TextBox9.DragDrop, TextBox10.DragDrop, TextBox11.DragDrop, TextBox12.DragDrop, TextBox13.DragDrop, TextBox14.DragDrop, TextBox15.DragDrop, TextBox16.DragDrop,
    TextBox17.DragDrop, TextBox18.DragDrop, TextBox19.DragDrop, TextBox20.DragDrop, TextBox21.DragDrop, TextBox22.DragDrop, TextBox23.DragDrop, TextBox24.DragDrop,
    TextBox25.DragDrop, TextBox26.DragDrop, TextBox27.DragDrop, TextBox28.DragDrop, TextBox29.DragDrop, TextBox30.DragDrop, TextBox31.DragDrop, TextBox32.DragDrop,
    TextBox33.DragDrop, TextBox34.DragDrop, TextBox35.DragDrop, TextBox36.DragDrop, TextBox37.DragDrop, TextBox38.DragDrop, TextBox39.DragDrop, TextBox40.DragDrop
        ' The dragged data is ListBox1 itself, so lb.Text is the header selected there.
        Dim lb As ListBox = CType(e.Data.GetData(GetType(ListBox)), ListBox)
        ' The box number is the part of the control name after its 7-character "TextBox" prefix;
        ' for example, "TextBox12" gives 12, which indexes textler and sayilar.
        Dim i As Integer = Val(Mid(sender.name, 8))
        sender.Text = textler(i) & " = " & lb.Text
        ' Binds the field to that header; PDFYap and Button2 both read this column 15 value.
        Pencere(sayilar(i), 15) = lb.Text
        sender.BorderStyle = BorderStyle.Fixed3D

    End Sub

    ''' <summary>
    ''' Renders one PDF page per sheet row. It returns False after showing a message when a bound
    ''' header is not in the sheet or the output file cannot be created.
    ''' </summary>
    Private Function PDFYap() As Boolean


        Dim PencereHangisi As Integer
        Dim adres As String
        Dim mycb As PdfContentByte
        Dim mf As Document
        Dim pw As PdfWriter
        Dim pdfAkis As System.IO.FileStream
        Dim bf As BaseFont, bf1 As BaseFont, bf2 As BaseFont
        ' Scale factor applied to the stored positions of M, K and R fields to turn them into PDF
        ' points; N fields use the 12-point grid in Satiratla instead.
        Dim PtMmk As Single = 0.2834
        Dim AYukseklik As Single
        Dim Kodlanacak As String


        Dim pdfAdi As String
        Dim karakterYeri As Integer
        Dim DisX As Integer
        Dim Satiratla As Single
        Dim resimYolu As String
        Dim yapilacakmi As Boolean
        Dim sayac As Integer


        Dim ustBosluk As Single
        PDFYap = True

        ' Page height in points for A5 when CheckBox1 is checked and for A4 otherwise, matching
        ' the Document sizes below. PDF y grows upward from the bottom, so every y below is
        ' AYukseklik minus a distance from the top.
        If CheckBox1.Checked = True Then
            AYukseklik = 595.2693
        Else
            AYukseklik = 841.8808
        End If
        Satiratla = 12
        ' DisX and ustBosluk shift the bubble grid by the first left and top offsets; for example,
        ' UsttenMesafe(1) = 100 gives ustBosluk = 100 * 0.5294 - 5 = 47.94.
        DisX = 5 + SolTarafMesafe(1)
        ' Fixed x shift in points, added to M, K and R positions only.
        Dim TersKagit As Integer = 27
        Dim satirsayisi As Integer
        Dim Carpan As Double = 0.5294
        ustBosluk = UsttenMesafe(1) * Carpan - 5
        Dim pencereSon As Integer = 0

        Dim dbE As DBEngine = New DBEngine()

        adres = ExcelDosyaAdi
        Dim dbE1 As Database = dbE.OpenDatabase(adres,,, "Excel 5.0;")
        Dim rs As Recordset = dbE1.OpenRecordset(dbE1.TableDefs(0).Name)
        If Not rs Is Nothing Then
            With rs
                If (.EOF And .BOF) = False Then
                    ' This first pass runs before any file is created. Reading .Fields with a
                    ' bound header throws when the sheet has no such column, which stops the run
                    ' with a message and False, so no partial PDF is written.
                    .MoveFirst()
                    Err.Clear()
                    For i = 1 To PencereSayac
                        If Pencere(i, 15) Is Nothing Then
                            Continue For
                        End If

                        If Pencere(i, 15) <> "0" Then
                            Try
                                ' The If body is empty because the read alone is the check; the
                                ' cell value is not used in this pass.
                                If Not DBNull.Value.Equals(.Fields(Pencere(i, 15)).Value) Then

                                End If
                            Catch ex As Exception
                                MessageBox.Show("Lütfen Excel sütun başlıklarını kontrol ediniz. Uygun sütun başlığını seçerek devam ediniz.")
                                PDFYap = False
                                rs = Nothing
                                dbE1.Close()
                                dbE1 = Nothing
                                Exit Function
                            End Try

                        End If
                    Next
                    ' The output name is fixed, so each run overwrites kodmatik.pdf in the program
                    ' folder.
                    pdfAdi = My.Application.Info.DirectoryPath + "\kodmatik.pdf"

                    If CheckBox1.Checked = True Then

                        mf = New Document(PageSize.A5, 0, 0, 0, 0)
                    Else
                        mf = New Document(PageSize.A4, 0, 0, 0, 0)
                    End If
                    Try
                        ' Creating the stream fails when another program holds the file open,
                        ' which is why the message asks for the file to be closed.
                        pdfAkis = New System.IO.FileStream(pdfAdi, System.IO.FileMode.Create)
                        pw = PdfWriter.GetInstance(mf, pdfAkis)
                    Catch ex As Exception
                        MessageBox.Show("Lütfen kodmatik.pdf isimli dosyayı kapatınız, daha sonra devam ediniz.")
                        PDFYap = False
                        rs = Nothing
                        dbE1.Close()
                        dbE1 = Nothing
                        Exit Function
                    End Try


                    ' The fonts are read from the system's fonts folder and are not embedded, so
                    ' the viewer or printer must supply them. CP1254 is the Windows Turkish code
                    ' page.
                    bf = BaseFont.CreateFont(Environment.GetFolderPath(Environment.SpecialFolder.Fonts) + "\arial.ttf", "CP1254", BaseFont.NOT_EMBEDDED)
                    bf1 = BaseFont.CreateFont(Environment.GetFolderPath(Environment.SpecialFolder.Fonts) + "\cour.ttf", "CP1254", BaseFont.NOT_EMBEDDED)
                    bf2 = BaseFont.CreateFont(Environment.GetFolderPath(Environment.SpecialFolder.Fonts) + "\wingding.ttf", "CP1254", BaseFont.NOT_EMBEDDED)

                    ' The document is opened only after GetInstance has attached the writer, so
                    ' content added from here on reaches the stream.
                    mf.Open()


                    Dim zoom As Single = 100
                    Dim pageNumber As Integer = 1

                    ' Makes the viewer open the document on page 1 at 100 percent zoom.
                    Dim pDest As New PdfDestination(PdfDestination.XYZ, -1, -1, zoom / 100)
                    Dim pActi As PdfAction = PdfAction.GotoLocalPage(pageNumber, pDest, pw)
                    pw.SetOpenAction(pActi)

                    satirsayisi = 1
                    Dim demotop As Integer = 0
                    ' Page limit used in demo mode (Demomu = 2), read from the main form's label.
                    demotop = Val(Ana.Label9.Text)

                    ' Each sheet row becomes one page. On each page the passes run in a fixed
                    ' order: M text, K barcodes, R pictures, then N bubbles, so later content is
                    ' drawn over earlier content wherever they overlap.
                    While Not .EOF
                        For PencereHangisi = 1 To PencereSayac
                            ' M fields print the cell text in Arial at the size given in column 9,
                            ' with the baseline at the scaled left (column 7) and bottom (column
                            ' 5). For example, column 7 = 100 and column 5 = 200 on A4 give x =
                            ' 0.2834 * 100 + 27 = 55.34 and y = 841.8808 - 56.68 = 785.20.
                            If Pencere(PencereHangisi, 2) = "M" Then
                                If Trim(Pencere(PencereHangisi, 15)) <> "0" Then
                                    ' Any cell that fails to read or draw leaves this field blank
                                    ' on the page, and the loop moves on to the next field.
                                    Try
                                        If Not DBNull.Value.Equals(.Fields(Pencere(PencereHangisi, 15)).Value) Then

                                            mycb = pw.DirectContent
                                            mycb.SetColorStroke(BaseColor.BLACK)
                                            mycb.SetFontAndSize(bf, Val(Pencere(PencereHangisi, 9)))
                                            mycb.BeginText()
                                            mycb.SetTextMatrix(PtMmk * Val(Pencere(PencereHangisi, 7)) + TersKagit,
                                                           AYukseklik - PtMmk * Val(Pencere(PencereHangisi, 5)))
                                            adres = .Fields.Item(Pencere(PencereHangisi, 15)).Value
                                            mycb.ShowText(adres)
                                            mycb.EndText()
                                            mycb.Stroke()

                                        End If
                                    Catch ex As Exception

                                    End Try

                                End If
                            End If
                        Next
                        For PencereHangisi = 1 To PencereSayac
                            ' K fields draw a barcode into the box spanning columns 7 to 8 across
                            ' and columns 4 to 5 down. Column 9 set to "Code 128" picks a linear
                            ' code; any other value picks a QR code.
                            If Pencere(PencereHangisi, 2) = "K" Then
                                If Pencere(PencereHangisi, 15) <> "0" Then
                                    Try
                                        If Not DBNull.Value.Equals(.Fields(Pencere(PencereHangisi, 15)).Value) Then

                                            If Trim(Pencere(PencereHangisi, 15)) <> "0" Then
                                                Dim cb As PdfContentByte = pw.DirectContent
                                                adres = .Fields.Item(Pencere(PencereHangisi, 15)).Value
                                                If adres.Length > 0 Then
                                                    Dim barkod As Image = Nothing

                                                    ' Worked example on A4 with left 100, right 300, top
                                                    ' 150 and bottom 200: the values are rounded to
                                                    ' Integer, giving BoyutX1 = 55 and BoyutY1 = 785,
                                                    ' then DisX1 = 85.02 - 55 + 27 = 57 and DisY1 =
                                                    ' 841.88 - 42.51 - 785 = 14. The image sits at the
                                                    ' box's lower-left corner, and 57 and 14 are the
                                                    ' sizes passed to the barcode maker.
                                                    Dim BoyutX1 As Integer = PtMmk * Val(Pencere(PencereHangisi, 7)) + TersKagit
                                                    Dim BoyutY1 As Integer = AYukseklik - PtMmk * Val(Pencere(PencereHangisi, 5))
                                                    Dim DisX1 As Integer = PtMmk * Val(Pencere(PencereHangisi, 8)) - BoyutX1 + TersKagit
                                                    Dim DisY1 As Integer = AYukseklik - PtMmk * Val(Pencere(PencereHangisi, 4)) - BoyutY1
                                                    If Pencere(PencereHangisi, 9) = "Code 128" Then
                                                        ' Code 128 receives only the height; its width
                                                        ' follows from the code length and the module width.
                                                        barkod = MakeBarcode(cb, adres, DisY1)
                                                    Else
                                                        barkod = MakeBarcodeQR(cb, adres, DisX1, DisY1)
                                                    End If

                                                    barkod.SetAbsolutePosition(BoyutX1, BoyutY1)
                                                    cb.AddImage(barkod)
                                                End If

                                            End If
                                        End If
                                    Catch ex As Exception

                                    End Try
                                End If
                            End If
                        Next

                        For PencereHangisi = 1 To PencereSayac
                            If Pencere(PencereHangisi, 2) = "R" Then
                                If Pencere(PencereHangisi, 15) <> "0" Then
                                    Try
                                        If Not DBNull.Value.Equals(.Fields(Pencere(PencereHangisi, 15)).Value) Then
                                            If Trim(Pencere(PencereHangisi, 15)) <> "0" Then

                                                Dim cb As PdfContentByte = pw.DirectContent
                                                adres = .Fields.Item(Pencere(PencereHangisi, 15)).Value
                                                If adres.Length > 0 Then
                                                    Dim image2 As Image = Nothing
                                                    ' R fields use the cell text as a file name inside
                                                    ' the folder given in column 9, trying .jpg first
                                                    ' and then .png; when neither file exists, nothing
                                                    ' is drawn.
                                                    resimYolu = Pencere(PencereHangisi, 9) + "\" + adres + ".jpg"
                                                    yapilacakmi = False
                                                    If System.IO.File.Exists(resimYolu) Then
                                                        yapilacakmi = True
                                                    Else
                                                        resimYolu = Pencere(PencereHangisi, 9) + "\" + adres + ".png"
                                                        If System.IO.File.Exists(resimYolu) Then
                                                            yapilacakmi = True
                                                        End If
                                                    End If
                                                    If yapilacakmi = True Then
                                                        image2 = Image.GetInstance(resimYolu)
                                                        If Not image2 Is Nothing Then
                                                            Dim BoyutX1 As Integer = PtMmk * Val(Pencere(PencereHangisi, 7)) + TersKagit
                                                            Dim BoyutY1 As Integer = AYukseklik - PtMmk * Val(Pencere(PencereHangisi, 5))
                                                            Dim DisX1 As Integer = PtMmk * Val(Pencere(PencereHangisi, 8)) - BoyutX1 + TersKagit
                                                            Dim DisY1 As Integer = AYukseklik - PtMmk * Val(Pencere(PencereHangisi, 4)) - BoyutY1
                                                            image2.SetAbsolutePosition(BoyutX1, BoyutY1)
                                                            ' The picture is scaled to fit the box, computed as
                                                            ' for barcodes, keeping its aspect ratio, with its
                                                            ' lower-left corner at the box's lower-left.
                                                            image2.ScaleToFit(DisX1, DisY1)
                                                            cb.AddImage(image2)
                                                        End If
                                                    End If
                                                End If
                                            End If
                                        End If
                                    Catch ex As Exception

                                    End Try
                                End If
                            End If
                        Next


                        ' N fields are answer grids on a 12-point raster. Column 16 = "1" adds the
                        ' area image when the cell holds 1, E, e or K, and a positive column 18
                        ' marks one bubble for each character of the cell.
                        For PencereHangisi = 1 To PencereSayac

                            If Pencere(PencereHangisi, 2) = "N" Then

                                If Pencere(PencereHangisi, 16) = "1" Then
                                    mycb = pw.DirectContent

                                    ' Unlike the other element kinds, this block has no Try. A
                                    ' field with no column ("0") is skipped; an unknown column name
                                    ' or a missing Bualani.jpg throws out of PDFYap.
                                    If Trim(Pencere(PencereHangisi, 15)) <> "0" AndAlso Not DBNull.Value.Equals(.Fields(Pencere(PencereHangisi, 15)).Value) Then
                                        adres = .Fields.Item(Pencere(PencereHangisi, 15)).Value

                                        If adres.Length > 0 Then
                                            If Trim(adres) = "1" Or Trim(adres) = "E" Or Trim(adres) = "e" Or Trim(adres) = "K" Then
                                                Dim alanResmi As Image = Nothing
                                                Dim dosya As String
                                                ' The area image is always Bualani.jpg from the
                                                ' program folder, scaled into the field's grid box.
                                                dosya = My.Application.Info.DirectoryPath + "\Bualani.jpg"


                                                alanResmi = Image.GetInstance(dosya)
                                                If Not alanResmi Is Nothing Then
                                                    ' Example with left column 3 and right column 5: tx
                                                    ' = 36 + DisX and GenX = 12 * 6 + DisX - tx = 36,
                                                    ' which is three columns wide. Geny is 12 times the
                                                    ' difference between columns 5 and 4, without the
                                                    ' extra row that the width gets.
                                                    Dim tx As Integer = Satiratla * Val(Pencere(PencereHangisi, 7)) + DisX
                                                    Dim ty As Integer = AYukseklik - (Satiratla * Val(Pencere(PencereHangisi, 5)) + ustBosluk)
                                                    Dim GenX As Integer = Satiratla * (Val(Pencere(PencereHangisi, 8)) + 1) + DisX - tx
                                                    Dim Geny As Integer = AYukseklik - (Satiratla * Val(Pencere(PencereHangisi, 4)) + ustBosluk) - ty
                                                    alanResmi.SetAbsolutePosition(tx, ty)
                                                    alanResmi.ScaleToFit(GenX, Geny)
                                                    mycb.AddImage(alanResmi)
                                                End If
                                            End If
                                        End If
                                    End If


                                End If
                                If Val(Pencere(PencereHangisi, 18)) > 0 Then
                                    ' Kodlanacak stays empty when the field is unbound or the cell
                                    ' is null, and then no bubbles are drawn.
                                    Kodlanacak = ""
                                    Dim ek As Integer = 0


                                    If Trim(Pencere(PencereHangisi, 15)) <> "0" Then
                                        If Not DBNull.Value.Equals(.Fields(Pencere(PencereHangisi, 15)).Value) Then

                                            Kodlanacak = .Fields.Item(Pencere(PencereHangisi, 15)).Value
                                        End If
                                    End If
                                    ' Each '*' in the value becomes the last character of the set
                                    ' in column 11; with the set "0123456789", "4*" turns into
                                    ' "49".
                                    For j = 1 To Len(Kodlanacak)
                                        If Mid(Kodlanacak, j, 1) = "*" Then
                                            Mid(Kodlanacak, j, 1) = Mid(Pencere(PencereHangisi, 11), Len(Pencere(PencereHangisi, 11)), 1)
                                        End If

                                    Next
                                    ' ek is the number of bubble positions. For GA, GY, LA and LY
                                    ' it is the column span 8 - 7 + 1; for AG, YG, AL and YL it is
                                    ' the row span 5 - 4 + 1. Any other kind leaves 0 and skips
                                    ' both trimming and padding.
                                    If Pencere(PencereHangisi, 10) = "GA" Or Pencere(PencereHangisi, 10) = "GY" Then
                                        ek = Pencere(PencereHangisi, 8) - Pencere(PencereHangisi, 7) + 1
                                    End If
                                    If Pencere(PencereHangisi, 10) = "LA" Or Pencere(PencereHangisi, 10) = "LY" Then
                                        ek = Pencere(PencereHangisi, 8) - Pencere(PencereHangisi, 7) + 1
                                    End If
                                    If Pencere(PencereHangisi, 10) = "AG" Or Pencere(PencereHangisi, 10) = "YG" Then
                                        ek = Pencere(PencereHangisi, 5) - Pencere(PencereHangisi, 4) + 1
                                    End If
                                    If Pencere(PencereHangisi, 10) = "AL" Or Pencere(PencereHangisi, 10) = "YL" Then
                                        ek = Pencere(PencereHangisi, 5) - Pencere(PencereHangisi, 4) + 1
                                    End If

                                    ' Longer values are cut from the right to fit; for example, ek
                                    ' = 8 trims "123456789" to "12345678".
                                    If ek > 0 Then
                                        If Len(Kodlanacak) > ek Then
                                            Kodlanacak = Mid(Kodlanacak, 1, ek)
                                        End If

                                    End If

                                    ' A positive column 14 pads on the left with zeros, so "47" in
                                    ' an 8-position field becomes "00000047".
                                    If Val(Pencere(PencereHangisi, 14)) > 0 Then
                                        If ek > 0 Then
                                            If Len(Kodlanacak) < ek Then
                                                Dim f As Integer
                                                For f = 1 To ek - Len(Kodlanacak)
                                                    Kodlanacak = "0" & Kodlanacak
                                                Next
                                            End If
                                        End If
                                    End If

                                    ' sayac steps together with i, so Mid(Kodlanacak, sayac, 1) is
                                    ' always the current character.
                                    sayac = 1

                                    ' A set made of a single space means no bubbles; the jump goes
                                    ' to the end of the outer loop, skipping the rest of this
                                    ' field.
                                    If Pencere(PencereHangisi, 11) = " " Then
                                        GoTo sonraki
                                    End If
                                    For i = 1 To Len(Kodlanacak)


                                        ' Top row of the grid, set again for every character
                                        ' because LA and LY overwrite it below with the bottom
                                        ' row.
                                        pencereSon = Val(Pencere(PencereHangisi, 4))

                                        mycb = pw.DirectContent
                                        mycb.SetColorStroke(BaseColor.BLACK)
                                        mycb.BeginText()
                                        ' karakterYeri is the 1-based place of the current
                                        ' character in the field's set, Pencere(..., 11), and that
                                        ' place picks the bubble row. A character missing from the
                                        ' set gives 0 and lands on the base row.
                                        karakterYeri = InStr(Pencere(PencereHangisi, 11), Mid(Kodlanacak, sayac, 1))
                                        If Pencere(PencereHangisi, 10) = "GA" Then


                                            ' For example, take the set "0123456789", the value
                                            ' "47", left column 3 and top row 5. The '4' is at
                                            ' place 5, so the mark goes at x = 12 * (1 + 3) + DisX
                                            ' and y = AYukseklik - (12 * 10 + ustBosluk).
                                            mycb.SetTextMatrix(Satiratla * (i + Val(Pencere(PencereHangisi, 7))) + DisX,
                                                           AYukseklik - (Satiratla * (pencereSon + karakterYeri) + ustBosluk))
                                            ' A space in the value leaves its column unmarked; any
                                            ' other character draws a Wingdings "l" at size 13 as
                                            ' the bubble mark.
                                            If Mid(Kodlanacak, i, 1) = " " Then
                                            Else
                                                mycb.SetFontAndSize(bf2, 13)
                                                mycb.ShowText("l")
                                            End If
                                        End If

                                        ' GY fills columns from right to left: the first character
                                        ' goes to column Len(Kodlanacak) + left and the last to left
                                        ' + 1.
                                        If Pencere(PencereHangisi, 10) = "GY" Then
                                            Dim tersSira As Integer = Len(Kodlanacak) - i + 1
                                            mycb.SetTextMatrix(Satiratla * (tersSira + Val(Pencere(PencereHangisi, 7))) + DisX,
                                                           AYukseklik - (Satiratla * (pencereSon + karakterYeri) + ustBosluk))
                                            If Mid(Kodlanacak, i, 1) = " " Then
                                            Else
                                                mycb.SetFontAndSize(bf2, 13)
                                                mycb.ShowText("l")
                                            End If
                                        End If
                                        ' LA and LY count rows upward from the bottom row in
                                        ' Pencere(PencereHangisi, 5) instead of down from the top.
                                        If Pencere(PencereHangisi, 10) = "LA" Then
                                            pencereSon = Val(Pencere(PencereHangisi, 5))

                                            ' For example, bottom row 20 and place 5 give y =
                                            ' AYukseklik - (12 * 15 + ustBosluk).
                                            mycb.SetTextMatrix(Satiratla * (i + Val(Pencere(PencereHangisi, 7))) + DisX,
                                                           AYukseklik - (Satiratla * (pencereSon - karakterYeri) + ustBosluk))
                                            If Mid(Kodlanacak, i, 1) = " " Then
                                            Else
                                                mycb.SetFontAndSize(bf2, 13)
                                                mycb.ShowText("l")
                                            End If
                                        End If
                                        If Pencere(PencereHangisi, 10) = "LY" Then
                                            Dim tersSira As Integer = Len(Kodlanacak) - i + 1
                                            pencereSon = Val(Pencere(PencereHangisi, 5))

                                            ' With "47" and left column 3, '4' goes to column 5
                                            ' and '7' to column 4, while the rows count up from
                                            ' the bottom as in LA.
                                            mycb.SetTextMatrix(Satiratla * (tersSira + Val(Pencere(PencereHangisi, 7))) + DisX,
                                                           AYukseklik - (Satiratla * (pencereSon - karakterYeri) + ustBosluk))
                                            If Mid(Kodlanacak, i, 1) = " " Then
                                            Else
                                                mycb.SetFontAndSize(bf2, 13)
                                                mycb.ShowText("l")
                                            End If
                                        End If

                                        ' AG keeps every mark on the row below the top row and
                                        ' moves right by both the character's index and its place
                                        ' in the set, so position i with place p lands in column
                                        ' left + i + p - 1.
                                        If Pencere(PencereHangisi, 10) = "AG" Then

                                            mycb.SetTextMatrix(Satiratla * (i + karakterYeri - 1 + Val(Pencere(PencereHangisi, 7))) + DisX,
                                                           AYukseklik - (Satiratla * (pencereSon + 1) + ustBosluk))
                                            If Mid(Kodlanacak, i, 1) = " " Then
                                            Else
                                                mycb.SetFontAndSize(bf2, 13)
                                                mycb.ShowText("l")
                                            End If
                                        End If

                                        ' Courier 12 for the optional printed character below; the
                                        ' font is set even when nothing is printed.
                                        mycb.SetFontAndSize(bf1, 12)

                                        ' When the second character of column 18 is "1", the
                                        ' character itself is also printed as text. For GA it goes
                                        ' on the top row above its bubbles; for AG, one column
                                        ' left of the grid on the marked row; for LA and LY, at a
                                        ' position measured from the right column (column 8) with
                                        ' fixed offsets.
                                        If Mid(Pencere(PencereHangisi, 18), 2, 1) = "1" Then
                                            If Pencere(PencereHangisi, 10) = "GA" Then
                                                mycb.SetTextMatrix(Satiratla * (i + Val(Pencere(PencereHangisi, 7))) + DisX,
                                                               AYukseklik - (Satiratla * pencereSon + ustBosluk))
                                            End If
                                            If Pencere(PencereHangisi, 10) = "AG" Then
                                                mycb.SetTextMatrix(Satiratla * (Val(Pencere(PencereHangisi, 7)) - 1) + DisX,
                                                               AYukseklik - (Satiratla * (pencereSon + 1) + ustBosluk))
                                            End If

                                            If Pencere(PencereHangisi, 10) = "LY" Then


                                                Dim dx1 As Single = -4.7
                                                ' Unlike ustBosluk, this offset uses only the
                                                ' whole-number part of the scaled top offset, plus
                                                ' 1.4.
                                                Dim dy1 As Single = Int(UsttenMesafe(1) * Carpan) + 1.4
                                                mycb.SetTextMatrix(Satiratla * (i + 47 - Val(Pencere(PencereHangisi, 8))) + dx1,
                                                               AYukseklik - (Satiratla * pencereSon + dy1))

                                            End If

                                            If Pencere(PencereHangisi, 10) = "LA" Then

                                                Dim dx2 As Single = -4.7
                                                Dim dy2 As Single = Int(UsttenMesafe(1) * Carpan) + 1.4
                                                mycb.SetTextMatrix(Satiratla * (i + 47 - Val(Pencere(PencereHangisi, 8))) + dx2,
                                                               AYukseklik - (Satiratla * pencereSon + dy2))


                                            End If
                                            mycb.ShowText(Mid(Kodlanacak, i, 1))
                                        End If
                                        ' Each character opens and closes its own text block, so
                                        ' every BeginText in this loop has a matching EndText.
                                        mycb.EndText()
                                        mycb.Stroke()
                                        sayac = sayac + 1
                                    Next
                                End If
                            End If
sonraki:
                        Next

                        ' Demomu = 1 stamps "DEMO" twice, at fixed coordinates, on every page.
                        If Demomu = 1 Then
                            mycb = pw.DirectContent
                            mycb.SetColorStroke(BaseColor.BLACK)

                            mycb.BeginText()
                            mycb.SetFontAndSize(bf1, 72)
                            mycb.SetTextMatrix(150, 280)
                            mycb.ShowText("DEMO")
                            mycb.SetTextMatrix(150, 560)
                            mycb.ShowText("DEMO")
                            mycb.EndText()
                            mycb.Stroke()
                        End If
                        ' A new page is started before the next row; in demo mode 2 the loop stops
                        ' once satirsayisi reaches demotop.
                        If Not .EOF Then

                            ' satirsayisi starts at 1 and grows once per finished row, so
                            ' subtracting 1 after the loop gives the rows printed. Three rows end
                            ' at 4, giving 3; with demotop = 3 the loop exits after row 2 at 3,
                            ' giving 2.
                            satirsayisi = satirsayisi + 1
                            If Demomu = 2 Then
                                If satirsayisi >= demotop Then
                                    Exit While
                                End If

                            End If
                            mf.NewPage()
                        End If
                        .MoveNext()

                    End While
                    satirsayisi = satirsayisi - 1

                    ' The document is finished here, before the stream is closed and the viewer is
                    ' started below.
                    mf.Close()
                    pdfAkis.Close()

                    rs = Nothing

                    dbE1.Close()
                    dbE1 = Nothing

                    ' In demo mode 2 the remaining page allowance is stored: demotop minus the
                    ' pages printed, floored at 0 and padded to three digits, so 7 becomes "007".
                    If Demomu = 2 Then

                        Dim code As String
                        Dim anadizin As String
                        Dim bastop As String
                        anadizin = My.Application.Info.DirectoryPath
                        Dim Dosyaaddi As String

                        Dosyaaddi = anadizin & "\sys4078ap.dll"
                        Dim key As Integer
                        Dim toplam As Integer
                        Randomize()

                        code = ""
                        ' code is built from 20 random digits between "0" and "8", because key
                        ' runs from 1 to 9 and 47 is added to it.
                        For i = 1 To 20
                            key = Int((Rnd() * 9) + 1)
                            code = code & Chr(47 + key)
                        Next
                        demotop = demotop - satirsayisi
                        If demotop < 0 Then
                            demotop = 0
                        End If
                        If demotop < 10 Then
                            bastop = "00" & demotop.ToString
                        ElseIf demotop < 100 Then
                            bastop = "0" & demotop.ToString
                        Else
                            bastop = demotop.ToString
                        End If

                        ' The three digits of the allowance overwrite positions 12, 3 and 7, then
                        ' the sum of all 20 digits is appended. The main form's label is set back
                        ' from those same positions, so "007" shows as 7.
                        Mid(code, 12, 1) = Mid(bastop, 1, 1)
                        Mid(code, 3, 1) = Mid(bastop, 2, 1)
                        Mid(code, 7, 1) = Mid(bastop, 3, 1)
                        demotop = 0

                        For i = 1 To 20
                            toplam = toplam + Val(Mid(code, i, 1))
                        Next
                        code = code & toplam.ToString

                        FileOpen(1, Dosyaaddi, OpenMode.Output)
                        PrintLine(1, code)

                        FileClose(1)

                        Ana.Label9.Text = Val(Mid(code, 12, 1) + Mid(code, 3, 1) + Mid(code, 7, 1)).ToString
                    End If


                    ' Mono's shell can't open a document, so there xdg-open is asked directly.
                    If Environment.OSVersion.Platform = PlatformID.Unix Then
                        System.Diagnostics.Process.Start("xdg-open", """" + pdfAdi.Replace("\", "/") + """")
                    Else
                        ' On Windows the shell opens the PDF in the default viewer.
                        System.Diagnostics.Process.Start(pdfAdi)
                    End If

                Else
                    ' A sheet with no data rows produces no PDF, and the function still returns
                    ' True.
                    dbE1.Close()
                End If
            End With
        End If


    End Function

    ''' <summary>
    ''' Builds a Code 128 image of the value with bars yukseklik points high and modules 0.8 wide;
    ''' because Font is set to Nothing, no readable text is printed under the bars.
    ''' </summary>
    Private Function MakeBarcode(ByVal cb As PdfContentByte, ByVal gelen As String, ByVal yukseklik As Integer) As Image

        Dim b128 As New Barcode128
        b128.BarHeight = yukseklik
        b128.X = 0.8
        b128.Code = gelen
        b128.ChecksumText = True
        b128.Font = Nothing
        Return b128.CreateImageWithBarcode(cb, iTextSharp.text.BaseColor.BLACK, iTextSharp.text.BaseColor.BLACK)

    End Function

    ''' <summary>
    ''' Builds a QR code of the value, passing genislik and yukseklik as the requested size, with no
    ''' extra encoding hints.
    ''' </summary>
    Private Function MakeBarcodeQR(ByVal cb As PdfContentByte, ByVal gelen As String, ByVal genislik As Integer, ByVal yukseklik As Integer) As Image

        Dim qrcode As New BarcodeQRCode(gelen, genislik, yukseklik, Nothing)
        Return qrcode.GetImage()
    End Function

    ''' <summary>
    ''' Saves the layout and column bindings to a .kdm text file, then builds the PDF; when no
    ''' layout is loaded (PencereSayac = 0), it only shows a message.
    ''' </summary>
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        If PencereSayac = 0 Then
            MessageBox.Show("Lütfen, önce OMR / FMT dosyası seçin.")
            Exit Sub
        End If
        Dim dosyagidecek As String = ""
        ' The header lines are the layout file, the picture file, the TersKagit value visible
        ' here, then the top and left offsets written as "top/left".
        dosyagidecek = dosyagidecek + omr_dosya + vbNewLine
        dosyagidecek = dosyagidecek + resim_dosya + vbNewLine
        dosyagidecek = dosyagidecek + TersKagit.ToString + vbNewLine
        dosyagidecek = dosyagidecek + UsttenMesafe(1).ToString + "/" + SolTarafMesafe(1).ToString + vbNewLine
        For i = 1 To PencereSayac
            Dim secilen As String = ""
            Dim toplanacak As String = ""
            secilen = Pencere(i, 2)


            Select Case secilen
                Case "M", "R", "K"
                    ' Writes one line for each M, R or K field: kind=column
                    ' 1=label=top=bottom=left=right=column 9, using Pencere columns 4, 5, 7 and 8
                    ' in that order.
                    toplanacak = secilen + "=" + Pencere(i, 1) + "=" + Pencere(i, 3) + "=" + Pencere(i, 4) + "="
                    toplanacak = toplanacak + Pencere(i, 5) + "="
                    toplanacak = toplanacak + Pencere(i, 7) + "="
                    toplanacak = toplanacak + Pencere(i, 8) + "="
                    toplanacak = toplanacak + Pencere(i, 9) + vbNewLine
                    dosyagidecek = dosyagidecek + toplanacak

            End Select
        Next
        Dim alanIsareti As String
        Dim kodlama As String
        Dim sifirDoldur As String

        For i = 1 To PencereSayac
            alanIsareti = ""
            kodlama = ""
            sifirDoldur = ""
            alanIsareti = Pencere(i, 16)
            kodlama = Pencere(i, 18)
            sifirDoldur = Pencere(i, 14)
            ' For N fields with a mark or coding, a P line joins column 16, column 18 and column
            ' 14 with no separator; a mark of "@" is written as "0" and so counts only through its
            ' coding.
            If alanIsareti = "@" Then
                alanIsareti = "0"
            End If

            If alanIsareti = "1" Or Val(kodlama) > 0 Then

                dosyagidecek = dosyagidecek + "P=" + Pencere(i, 1) + "=" + alanIsareti + kodlama + sifirDoldur + vbNewLine
            End If
        Next
        ' An E line is written for each bound field with its column header; unbound fields ("0")
        ' are left out.
        For i = 1 To PencereSayac
            Dim sutunadi As String = ""


            sutunadi = Pencere(i, 15)
            If sutunadi = "0" Then
                Continue For
            End If
            dosyagidecek = dosyagidecek + "E=" + Pencere(i, 1) + "=" + sutunadi + vbNewLine

        Next

        ' The save dialog appears only while no full path is known, so later clicks overwrite the
        ' same file. Cancelling leaves TamAnaDosyaAdi empty and skips the write, but PDFYap still
        ' runs.
        If TamAnaDosyaAdi = "" Then
            SaveFileDialog1.Filter = "KodMatik Dosyaları (*.kdm)|*.kdm|All Files (*.*)|*.*"
            SaveFileDialog1.FilterIndex = 1
            If AnaDosyaAdi = "" Then
                AnaDosyaAdi = "yenidosya.kdm"
            End If
            SaveFileDialog1.FileName = AnaDosyaAdi


            If SaveFileDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                TamAnaDosyaAdi = SaveFileDialog1.FileName
            End If
        End If

        If TamAnaDosyaAdi <> "" Then

            ' The whole text goes out in one PrintLine, which adds its own line break after the
            ' text's final vbNewLine.
            FileOpen(2, TamAnaDosyaAdi, OpenMode.Output)
            PrintLine(2, dosyagidecek)

            FileClose(2)
            ' Marks the layout as saved and shows the file path in the main form's label.
            Kaydedilmedi = False
            AnaDosyaAdi = System.IO.Path.GetFileName(TamAnaDosyaAdi)
            Ana.Label4.Text = "KDM Dosyası: " & TamAnaDosyaAdi
        End If

        ' The False result is not checked; the message shown inside PDFYap is the only feedback.
        PDFYap()

    End Sub

    Private Sub frmExcel_Closed(sender As Object, e As EventArgs) Handles Me.Closed
    End Sub

    ''' <summary>
    ''' Closes only this form and leaves the rest of the program running.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Me.Close()


    End Sub

    ''' <summary>
    ''' End stops the whole application at once, without the usual form closing sequence.
    ''' </summary>
    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        End
    End Sub


End Class
