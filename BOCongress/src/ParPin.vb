Imports System.Data

''' <summary>
''' The fixed lists of the program (statuses, tax kinds, the kinds of SynFl), by the list's name.
''' </summary>
Public Class ParPin
    Public Enum TypeOfPar
        Status
        Status1
        idKinhseis
        KindOfTax
        SynFl
    End Enum

    Sub New()
    End Sub

    Sub New(_Find As String)
    End Sub

    ''' <summary>
    ''' The Status list.
    ''' </summary>
    Public Function ReadZoom() As DataTable
        Return ReadZoom(TypeOfPar.Status)
    End Function

    Public Function ReadZoom(type As TypeOfPar) As DataTable
        Return Table("SELECT id, Name FROM ParPin WHERE Type = @p0 ORDER BY id", type.ToString())
    End Function
End Class
