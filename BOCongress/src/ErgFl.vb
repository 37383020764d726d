Imports System.Data

''' <summary>
''' A paper (Εργασία) presented at a conference.
''' </summary>
Public Class ErgFl
    Public Class Record
        Public Property id As String = ""
        Public Property idConFl As New RefField
        Public Property Status As New RefField
        Public Property ABSTR As String = ""
        Public Property Title As String = ""
        Public Property Category As New RefField
        Public Property RegistryDate As Date = Date.Today
        Public Property Memo As String = ""
    End Class

    Public Property Fields As New Record
    Private Find As String = "%"

    Sub New()
    End Sub

    Sub New(_Find As String)
        Find = _Find
    End Sub

    ''' <summary>
    ''' The papers of the conference in Fields.idConFl.id, or of every conference while it is empty.
    ''' </summary>
    Public Function ReadZoom(formName As String) As DataTable
        Return Table("SELECT ROW_NUMBER() OVER (ORDER BY e.Title, e.id) AS AA, e.id, e.ABSTR, e.Title, c.Name AS CongressDescription
                      FROM ErgFl e LEFT JOIN ConFl c ON c.id = e.idConFl
                      WHERE (@p0 = '' OR e.idConFl = @p0) AND (e.Title LIKE @p1 OR e.ABSTR LIKE @p1 OR e.id LIKE @p1)
                      ORDER BY e.Title, e.id", Fields.idConFl.id, Contains(Find))
    End Function

    Public Function Read(id As String) As String
        Return Fill(Fields, "SELECT e.*, c.Name AS idConFlName, p.Name AS StatusName, f.Name AS CategoryName FROM ErgFl e
                             LEFT JOIN ConFl c ON c.id = e.idConFl LEFT JOIN ParPin p ON p.Type = 'Status' AND p.id = e.Status
                             LEFT JOIN FilPin f ON f.id = e.Category WHERE e.id = @p0", id)
    End Function

    Public Function Insert() As String
        If Fields.id = "" Then Fields.id = NextId("", Table("SELECT id FROM ErgFl"))
        Return Save("ErgFl", Fields, True, "id")
    End Function

    Public Function Update() As String
        Return Save("ErgFl", Fields, False, "id")
    End Function

    ''' <summary>
    ''' The paper and its authors, so that a later paper given the same code starts with none.
    ''' </summary>
    Public Function Delete(id As String) As String
        Exec("DELETE FROM Writers WHERE ErgFl = @p0", id)
        Return Exec("DELETE FROM ErgFl WHERE id = @p0", id)
    End Function
End Class
