Imports System.Data

''' <summary>
''' A movement kind (Κωδικός κίνησης); the table says for each whether it debits or credits the party.
''' </summary>
Public Class KoKiKin
    Public Enum TypeOfKin
        Programmatiteoc
        KinDapanhs
        Arxiko_klisiko
        [Call]
        Eisprax_Misthodosias
        Xreosi_Paraggelias
        Pistosi_Timologiou
        Pliromi_Xreou
    End Enum

    Public Class Record
        Public Property id As String = ""
        Public Property Name As String = ""
    End Class

    Public Property Fields As New Record

    Sub New()
    End Sub

    Sub New(_Find As String)
    End Sub

    ''' <summary>
    ''' Reads the movement kind that stands for type.
    ''' </summary>
    Public Function Read(type As TypeOfKin) As String
        Return Fill(Fields, "SELECT id, Name FROM KoKiKin WHERE TypeOfKin = @p0", type.ToString())
    End Function

    Public Function ReadTypeOfKin(id As String) As TypeOfKin
        Return [Enum].Parse(GetType(TypeOfKin), Table("SELECT TypeOfKin FROM KoKiKin WHERE id = @p0", id).Rows(0)(0))
    End Function

    ''' <summary>
    ''' Every movement kind; with all, a first row "%" (Όλες) stands for all of them.
    ''' </summary>
    Public Function ReadZoom(all As Boolean) As DataTable
        Dim dt As DataTable = Table("SELECT id, Name FROM KoKiKin ORDER BY id")
        If all Then
            Dim row As DataRow = dt.NewRow()
            row("id") = "%"
            row("Name") = "Όλες"
            dt.Rows.InsertAt(row, 0)
        End If
        Return dt
    End Function

    Public Function ReadCashZoom() As DataTable
        Return Table("SELECT id, Name FROM ParPin WHERE Type = 'Cash' ORDER BY id")
    End Function
End Class
