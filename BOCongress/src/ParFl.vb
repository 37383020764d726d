Imports System.Data

''' <summary>
''' A participation (Συμμετοχή) of a contact in a conference, charged to a payer (idSynKin). It keeps a
''' copy of the contact's details, written on every save.
''' </summary>
Public Class ParFl
    ''' <summary>
    ''' idSynFl is a SynFlRef, so Fill also sets idSynFl.Ergodotis from the column idSynFlErgodotis.
    ''' Record has no Name or address properties, so Save never writes the copied contact columns;
    ''' only CopySynFl does.
    ''' </summary>
    Public Class Record
        Public Property id As String = ""
        Public Property idConFl As New RefField
        Public Property idSynFl As New SynFlRef
        Public Property idSynKin As New RefField
        Public Property RegistryDate As Date = Date.Today
        Public Property KinRegistryDate As Date = Date.Today
        Public Property Summary As Decimal = 0
        Public Property Status As New RefField
        Public Property Memo As String = ""
        ''' <summary>
        ''' PE to CD are flags. ReadZoom shows 1 as "X" and any other value as " ".
        ''' </summary>
        Public Property PE As Short = 0
        Public Property OMI As Short = 0
        Public Property YLI As Short = 0
        Public Property PAR As Short = 0
        Public Property PIS As Short = 0
        Public Property Paid As Short = 0
        Public Property CD As Short = 0
    End Class

    ''' <summary>
    ''' Fields is shared state: Insert and Update save it, ReadZoom filters on Fields.idConFl.id,
    ''' and CopySynFl updates the row whose id is Fields.id.
    ''' </summary>
    Public Property Fields As New Record
    Private Find As String = "%"

    Sub New()
    End Sub

    Sub New(_Find As String)
        Find = _Find
    End Sub

    ''' <summary>
    ''' The participations of the conference in Fields.idConFl.id, or of every conference while it is
    ''' empty; flags show as "X" or " ".
    ''' </summary>
    Public Function ReadZoom(formName As String, all As Boolean) As DataTable
        ' formName and all do not enter the query. An empty Fields.idConFl.id makes @p0 = '' true,
        ' so every conference is listed. The search matches the contact's name, the payer's name,
        ' the employer's name or the id. The role, specialty, position and employer names are
        ' joined through the participation's own copied columns.
        Return Table("SELECT p.id, s.Name, p.RegistryDate,
                      CASE WHEN p.PE = 1 THEN 'X' ELSE ' ' END AS PE, CASE WHEN p.OMI = 1 THEN 'X' ELSE ' ' END AS OMI,
                      CASE WHEN p.YLI = 1 THEN 'X' ELSE ' ' END AS YLI, CASE WHEN p.PAR = 1 THEN 'X' ELSE ' ' END AS PAR,
                      CASE WHEN p.PIS = 1 THEN 'X' ELSE ' ' END AS PIS, CASE WHEN p.Paid = 1 THEN 'X' ELSE ' ' END AS Paid,
                      p.Summary, e.Name AS ErgodotisName, k.Name AS NameSynKin, c.Name AS ConFlName, p.AddressJob, p.idSynFl,
                      CASE WHEN p.CD = 1 THEN 'X' ELSE ' ' END AS CD, i.Name AS IdiotitaName, ei.Name AS EidikotitaName,
                      m.Name AS MapName, m1.Name AS Map1Name, p.Map2, p.KinRegistryDate, p.idSynKin, w.Name AS What
                      FROM ParFl p LEFT JOIN SynFl s ON s.id = p.idSynFl LEFT JOIN SynFl k ON k.id = p.idSynKin
                      LEFT JOIN ConFl c ON c.id = p.idConFl LEFT JOIN FilPin e ON e.id = p.Ergodotis
                      LEFT JOIN FilPin i ON i.id = p.Idiotita LEFT JOIN FilPin ei ON ei.id = p.Eidikotita
                      LEFT JOIN FilPin m ON m.id = p.Map LEFT JOIN FilPin m1 ON m1.id = p.Map1
                      LEFT JOIN ParPin w ON w.Type = 'SynFl' AND w.id = s.Kind
                      WHERE (@p0 = '' OR p.idConFl = @p0) AND (s.Name LIKE @p1 OR k.Name LIKE @p1 OR e.Name LIKE @p1 OR p.id LIKE @p1)
                      ORDER BY s.Name, p.id", Fields.idConFl.id, Contains(Find))
    End Function

    Public Function Read(id As String) As String
        ' idSynFlErgodotis is the employer of the contact as SynFl holds it now, not the
        ' participation's copy. Status is looked up in the Status1 list.
        Return Fill(Fields, "SELECT p.*, c.Name AS idConFlName, s.Name AS idSynFlName, e.Name AS idSynFlErgodotis,
                             k.Name AS idSynKinName, t.Name AS StatusName FROM ParFl p
                             LEFT JOIN ConFl c ON c.id = p.idConFl LEFT JOIN SynFl s ON s.id = p.idSynFl
                             LEFT JOIN FilPin e ON e.id = s.Ergodotis LEFT JOIN SynFl k ON k.id = p.idSynKin
                             LEFT JOIN ParPin t ON t.Type = 'Status1' AND t.id = p.Status WHERE p.id = @p0", id)
    End Function

    Public Function Insert() As String
        ' Only all-digit ids count, so "3" and "12" give "13".
        If Fields.id = "" Then Fields.id = NextId("", Table("SELECT id FROM ParFl"))
        ' Save runs first, and CopySynFl copies only when Save returned "".
        Return CopySynFl(Save("ParFl", Fields, True, "id"))
    End Function

    Public Function Update() As String
        ' The copy runs after every successful update, so a changed idSynFl brings the new
        ' contact's details.
        Return CopySynFl(Save("ParFl", Fields, False, "id"))
    End Function

    Public Function Delete(id As String) As String
        Return Exec("DELETE FROM ParFl WHERE id = @p0", id)
    End Function

    ''' <summary>
    ''' After a save that succeeded, copies the contact's details onto the participation.
    ''' </summary>
    Private Function CopySynFl(saved As String) As String
        ' An error from Save is passed on as it is, and nothing is copied.
        If saved <> "" Then Return saved
        ' The inner JOIN updates nothing when idSynFl matches no SynFl row, and Exec still returns
        ' "". Fields.id must already hold the key, which Insert sets before saving.
        Return Exec("UPDATE ParFl p JOIN SynFl s ON s.id = p.idSynFl SET p.Name = s.Name, p.Address = s.Address,
                     p.AddressJob = s.AddressJob, p.PhoneNo = s.PhoneNo, p.PhoneNoJob = s.PhoneNoJob, p.eMail = s.eMail,
                     p.Idiotita = s.Idiotita, p.Eidikotita = s.Eidikotita, p.Map = s.Map, p.Map1 = s.Map1, p.Map2 = s.Map2,
                     p.Ergodotis = s.Ergodotis WHERE p.id = @p0", Fields.id)
    End Function
End Class
