Imports System.Data
Imports System.Text

''' <summary>
''' A conference (Συνέδριο).
''' </summary>
Public Class ConFl
    ''' <summary>
    ''' Fill copies each column into the property of the same name. A RefField property such as
    ''' Customer takes its id from column Customer and its Name from column CustomerName. Save
    ''' writes only the RefField's id back.
    ''' </summary>
    Public Class Record
        Public Property id As String = ""
        Public Property Name As String = ""
        Public Property Address As String = ""
        Public Property Venue As String = ""
        Public Property PhoneNo As String = ""
        Public Property Customer As New RefField
        Public Property Status As New RefField
        Public Property Category As New RefField
        Public Property eMail As String = ""
        Public Property WebSite As String = ""
        Public Property FromDate As Date = Date.Today
        Public Property ToDate As Date = Date.Today
        Public Property StartReg As Date = Date.Today
        Public Property EndReg As Date = Date.Today
        Public Property Memo As String = ""
    End Class

    Public Property Fields As New Record
    Private Find As String = "%"

    Sub New()
    End Sub

    ''' <summary>
    ''' find is the search text of the lists; "%" lists everything.
    ''' </summary>
    Sub New(_Find As String)
        Find = _Find
    End Sub

    Public Function ReadZoom() As DataTable
        ' AA numbers the rows 1, 2, 3… in the same Name, id order as the result. The search text
        ' is wrapped by Contains, so Find "Ath" becomes "%Ath%" and matches it anywhere in Name,
        ' id or Venue.
        Return Table("SELECT ROW_NUMBER() OVER (ORDER BY Name, id) AS AA, id, Name, Venue FROM ConFl
                      WHERE Name LIKE @p0 OR id LIKE @p0 OR Venue LIKE @p0 ORDER BY Name, id", Contains(Find))
    End Function

    Public Function Read(id As String) As String
        ' The aliases CustomerName, StatusName and CategoryName are what let Fill set the Name of
        ' each RefField. The LEFT JOINs keep the conference when a reference has no match, and
        ' then that Name stays as it was. When no row is found, Fields is left unchanged and the
        ' message is returned.
        Return Fill(Fields, "SELECT c.*, s.Name AS CustomerName, p.Name AS StatusName, f.Name AS CategoryName FROM ConFl c
                             LEFT JOIN SynFl s ON s.id = c.Customer LEFT JOIN ParPin p ON p.Type = 'Status' AND p.id = c.Status
                             LEFT JOIN FilPin f ON f.id = c.Category WHERE c.id = @p0", id)
    End Function

    Public Function Insert() As String
        ' Only keys made entirely of digits count. With ids "1", "7" and "A3" the new id is "8",
        ' and with no rows it is "1".
        If Fields.id = "" Then Fields.id = NextId("", Table("SELECT id FROM ConFl"))
        Return Save("ConFl", Fields, True, "id")
    End Function

    Public Function Update() As String
        ' SET and WHERE share one parameter for id, so this finds the row by Fields.id and cannot
        ' change a conference's key.
        Return Save("ConFl", Fields, False, "id")
    End Function

    Public Function Delete(id As String) As String
        Return Exec("DELETE FROM ConFl WHERE id = @p0", id)
    End Function

    ''' <summary>
    ''' The conference's participants as tab-separated text, a header line first; "" when it has none.
    ''' </summary>
    Public Function Index(id As String) As String
        ' The column order here must stay in step with the header line built below.
        Dim dt As DataTable = Table("SELECT p.id, p.Name, p.Address, p.PhoneNo, p.eMail, i.Name AS IdiotitaName,
                                     e.Name AS EidikotitaName, f.Name AS ErgodotisName, p.Summary FROM ParFl p
                                     LEFT JOIN FilPin i ON i.id = p.Idiotita LEFT JOIN FilPin e ON e.id = p.Eidikotita
                                     LEFT JOIN FilPin f ON f.id = p.Ergodotis WHERE p.idConFl = @p0 ORDER BY p.Name", id)
        ' With no participants, the result is "" and not a header alone.
        If dt.Rows.Count = 0 Then Return ""
        Dim text As New StringBuilder("Κωδικός" & vbTab & "Όνομα" & vbTab & "Διεύθυνση" & vbTab & "Τηλέφωνο" & vbTab & "eMail" &
                                      vbTab & "Ιδιότητα" & vbTab & "Ειδικότητα" & vbTab & "Φορέας" & vbTab & "Ποσό" & vbCrLf)
        For Each r As DataRow In dt.Rows
            ' String.Join calls ToString on each item, so a DBNull becomes an empty field.
            text.Append(String.Join(vbTab, r.ItemArray) & vbCrLf)
        Next
        Return text.ToString()
    End Function
End Class
