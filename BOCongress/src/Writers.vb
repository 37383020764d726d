Imports System.Data

''' <summary>
''' An author of a paper: the link of a paper (ErgFl) to a participation (ParFl).
''' </summary>
Public Class Writers
    Public Class Record
        ''' <summary>
        ''' ErgFl and ParFl together are the whole record, so a link is only inserted or deleted,
        ''' never updated.
        ''' </summary>
        Public Property ErgFl As New RefField
        Public Property ParFl As New RefField
    End Class

    Public Property Fields As New Record

    Sub New()
    End Sub

    Sub New(_Find As String)
    End Sub

    Public Function ReadZoom(ergId As String) As DataTable
        ' The inner JOIN drops links whose participation is missing; the description falls back
        ' from the customer name to the participation name, then to its id.
        Return Table("SELECT ROW_NUMBER() OVER (ORDER BY s.Name, p.id) AS AA, COALESCE(s.Name, p.Name, p.id) AS ParFlDescription,
                      w.ErgFl, p.Summary, p.Paid, w.ParFl, e.ABSTR, p.idConFl
                      FROM Writers w JOIN ParFl p ON p.id = w.ParFl LEFT JOIN SynFl s ON s.id = p.idSynFl
                      LEFT JOIN ErgFl e ON e.id = w.ErgFl WHERE w.ErgFl = @p0 ORDER BY s.Name, p.id", ergId)
    End Function

    Public Function Insert() As String
        Return Save("Writers", Fields, True)
    End Function

    Public Function Delete() As String
        ' Both ids in Fields must be set first, as the pair identifies the link.
        Return Exec("DELETE FROM Writers WHERE ErgFl = @p0 AND ParFl = @p1", Fields.ErgFl.id, Fields.ParFl.id)
    End Function
End Class
