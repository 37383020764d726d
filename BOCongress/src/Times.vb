Imports System.Data

''' <summary>
''' The participation price of a conference for a role (Ιδιότητα).
''' </summary>
Public Class Times
    Public Class Record
        ''' <summary>
        ''' Congress and Idiothta together pick out one price row; Update and Delete both key on
        ''' this pair.
        ''' </summary>
        Public Property Congress As New RefField
        Public Property Idiothta As New RefField
        Public Property Price As Double = 0
    End Class

    Public Property Fields As New Record

    Sub New()
    End Sub

    Sub New(_Find As String)
    End Sub

    ''' <summary>
    ''' Rows are numbered AA in the order they are returned, by role name then role id; the LEFT
    ''' JOIN keeps a price whose role has no FilPin row, with a null description.
    ''' </summary>
    Public Function ReadZoom(congress As String) As DataTable
        Return Table("SELECT ROW_NUMBER() OVER (ORDER BY f.Name, t.Idiothta) AS AA, t.Congress, t.Idiothta, f.Name AS IdiothtaDescription, t.Price
                      FROM Times t LEFT JOIN FilPin f ON f.id = t.Idiothta WHERE t.Congress = @p0 ORDER BY f.Name, t.Idiothta", congress)
    End Function

    ''' <summary>
    ''' "" when the conference has a price for the role, read into Fields, otherwise the message.
    ''' </summary>
    Public Function Read(congress As String, idiothta As String) As String
        Return Fill(Fields, "SELECT t.*, f.Name AS IdiothtaName FROM Times t LEFT JOIN FilPin f ON f.id = t.Idiothta
                             WHERE t.Congress = @p0 AND t.Idiothta = @p1", congress, idiothta)
    End Function

    Public Function Insert() As String
        Return Save("Times", Fields, True)
    End Function

    Public Function Update() As String
        ' The matched row is the one with Fields' current Congress and Idiothta, so these two ids
        ' are not changed by an update.
        Return Save("Times", Fields, False, "Congress", "Idiothta")
    End Function

    Public Function Delete() As String
        ' Fields must already hold both ids, for example from Read, or no row matches.
        Return Exec("DELETE FROM Times WHERE Congress = @p0 AND Idiothta = @p1", Fields.Congress.id, Fields.Idiothta.id)
    End Function
End Class
