''' <summary>
''' The program's shared state: the fields of the OMR / FMT layout, the layout's offsets and the
''' names of the files in use.
''' </summary>
Module Genel
    ''' <summary>
    ''' One row per layout field, from 1; the k-th value of the field's line is in column k, 1 to
    ''' 18. frmExcel has 40 boxes, so a layout holds at most 40 fields.
    ''' </summary>
    Public Pencere(40, 18) As String
    Public PencereSayac As Integer = 0
    Public DosyaActan As Boolean = False
    Public UsttenMesafe(1) As Integer
    Public SolTarafMesafe(1) As Integer
    Public TersKagit As Integer = 0
    ''' <summary>1: demo with no allowance, every page stamped; 2: demo with pages left.</summary>
    Public Demomu As Integer
    Public omr_dosya As String = ""
    Public resim_dosya As String = ""
    Public AnaDosyaAdi As String = ""
    Public TamAnaDosyaAdi As String = ""
    Public Kaydedilmedi As Boolean = False
End Module
