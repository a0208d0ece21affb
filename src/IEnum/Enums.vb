Imports System.Data

Namespace IEnum
''' <summary>
''' id/name tables for the lookups of the invoicing dialog.
''' </summary>
Public Class Enums
    ''' <summary>One row for each member of EFaturaTipi: its value and its name.</summary>
    Public Shared ReadOnly Property EFaturaTipiTable As DataTable
        Get
            Dim Tablo As DataTable = YeniTablo()
            For Each Deger As EFaturaTipi In [Enum].GetValues(GetType(EFaturaTipi))
                Tablo.Rows.Add(CInt(Deger), Deger.ToString())
            Next
            Return Tablo
        End Get
    End Property

    ''' <summary>How the invoice is sent: 1 electronically, 2 on paper.</summary>
    Public Shared ReadOnly Property GonderiSekliTable As DataTable
        Get
            Dim Tablo As DataTable = YeniTablo()
            Tablo.Rows.Add(1, "Elektronik")
            Tablo.Rows.Add(2, "Kağıt")
            Return Tablo
        End Get
    End Property

    Private Shared Function YeniTablo() As DataTable
        Dim Tablo As New DataTable
        Tablo.Columns.Add("id", GetType(Integer))
        Tablo.Columns.Add("name", GetType(String))
        Return Tablo
    End Function
End Class
End Namespace
