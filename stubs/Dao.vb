' Stand-in for DAO (Microsoft.Office.Interop.Access.Dao): the Access database engine is a Windows
' COM server that can't be had here. It holds only what frmExcel calls and reads the workbook for
' real through ExcelDataReader, .xls and .xlsx: each sheet is a table, its first row holds the
' field names and each further row is a record.
Imports System.Collections.Generic
Imports ExcelDataReader

Namespace Microsoft.Office.Interop.Access.Dao

    Public Class DBEngine
        ''' <summary>Opens a workbook; the connect string ("Excel 5.0;") is not needed to read it.</summary>
        Public Function OpenDatabase(ByVal Name As String, Optional ByVal Options As Object = Nothing,
                                     Optional ByVal [ReadOnly] As Object = Nothing, Optional ByVal Connect As Object = Nothing) As Database
            Return New Database(Name)
        End Function
    End Class

    Public Class Database
        Public ReadOnly TableDefs As New List(Of TableDef)

        Friend Sub New(ByVal dosya As String)
            Using akis As New System.IO.FileStream(dosya, System.IO.FileMode.Open, System.IO.FileAccess.Read, System.IO.FileShare.ReadWrite),
                  okuyucu As IExcelDataReader = ExcelReaderFactory.CreateReader(akis)
                Do
                    Dim tablo As New TableDef With {.Name = okuyucu.Name & "$"}
                    While okuyucu.Read()
                        Dim satir(okuyucu.FieldCount - 1) As Object
                        For i = 0 To satir.Length - 1
                            satir(i) = If(okuyucu.GetValue(i), DBNull.Value)
                        Next
                        tablo.Satirlar.Add(satir)
                    End While
                    TableDefs.Add(tablo)
                Loop While okuyucu.NextResult()
            End Using
        End Sub

        Public Function OpenRecordset(ByVal Name As String) As Recordset
            Return New Recordset(TableDefs.Find(Function(t) t.Name = Name))
        End Function

        Public Sub Close()
        End Sub
    End Class

    Public Class TableDef
        Public Property Name As String
        Friend ReadOnly Satirlar As New List(Of Object())
    End Class

    Public Class Recordset
        Private ReadOnly tablo As TableDef
        Private konum As Integer = 1
        Public ReadOnly Fields As New Fields(Me)

        Friend Sub New(ByVal tablo As TableDef)
            Me.tablo = tablo
        End Sub

        Friend ReadOnly Property Basliklar As Object()
            Get
                Return If(tablo.Satirlar.Count > 0, tablo.Satirlar(0), New Object() {})
            End Get
        End Property

        Friend ReadOnly Property Satir As Object()
            Get
                If EOF Then
                    Throw New InvalidOperationException("No current record.")
                End If
                Return tablo.Satirlar(konum)
            End Get
        End Property

        Public ReadOnly Property EOF As Boolean
            Get
                Return konum >= tablo.Satirlar.Count
            End Get
        End Property

        ''' <summary>DAO has BOF and EOF both set on an empty recordset only.</summary>
        Public ReadOnly Property BOF As Boolean
            Get
                Return tablo.Satirlar.Count < 2
            End Get
        End Property

        Public Sub MoveFirst()
            konum = 1
        End Sub

        Public Sub MoveNext()
            konum = konum + 1
        End Sub
    End Class

    Public Class Fields
        Private ReadOnly kayitlar As Recordset

        Friend Sub New(ByVal kayitlar As Recordset)
            Me.kayitlar = kayitlar
        End Sub

        Public ReadOnly Property Count As Integer
            Get
                Return kayitlar.Basliklar.Length
            End Get
        End Property

        ''' <summary>
        ''' A field by its place or by its name, as DAO has it: a name the sheet lacks throws.
        ''' </summary>
        Default Public ReadOnly Property Item(ByVal Index As Object) As Field
            Get
                If TypeOf Index Is String Then
                    Dim yer As Integer = Array.FindIndex(kayitlar.Basliklar,
                        Function(b) String.Equals(Convert.ToString(b), Index, StringComparison.OrdinalIgnoreCase))
                    If yer < 0 Then
                        Throw New IndexOutOfRangeException("Item not found in this collection: " & Index)
                    End If
                    Index = yer
                End If
                Return New Field(kayitlar, CInt(Index))
            End Get
        End Property
    End Class

    Public Class Field
        Private ReadOnly kayitlar As Recordset
        Private ReadOnly yer As Integer

        Friend Sub New(ByVal kayitlar As Recordset, ByVal yer As Integer)
            Me.kayitlar = kayitlar
            Me.yer = yer
        End Sub

        Public ReadOnly Property Name As String
            Get
                Return Convert.ToString(kayitlar.Basliklar(yer))
            End Get
        End Property

        Public ReadOnly Property Value As Object
            Get
                Return kayitlar.Satir(yer)
            End Get
        End Property
    End Class
End Namespace
