Imports System.Data

''' <summary>
''' A party that transacts (Συναλλασσόμενος): a contact or customer (Kind "0", a person), an organisation
''' that pays (Kind "1", Φορέας) or a bank (Kind "2").
''' </summary>
Public Class SynFl
    Public Enum TypeOfSynFl
        Pelatis
        Sxetizomenos
        CustomerOnly
        Trapeza
        group_GenikoType
    End Enum

    Public Enum TypeOfReadZoom
        Spoudi
        [Select]
    End Enum

    Public Class Record
        Public Property id As String = ""
        Public Property Name As String = ""
        Public Property FirstName As String = ""
        Public Property LastName As String = ""
        Public Property Address As String = ""
        Public Property AddressJob As String = ""
        Public Property PhoneNo As String = ""
        Public Property PhoneNoJob As String = ""
        Public Property eMail As String = ""
        Public Property WebSite As String = ""
        Public Property Idiotita As New RefField
        Public Property Eidikotita As New RefField
        Public Property Map As New RefField
        Public Property Map1 As New RefField
        Public Property Map2 As String = ""
        Public Property Ergodotis As New RefField
        Public Property Area As String = ""
        Public Property Kind As New RefField
        Public Property KindOfTax As New RefField
        Public Property Status As New RefField
        Public Property DOY As String = ""
        Public Property AFM As String = ""
        Public Property Occupation As String = ""
        Public Property Memo As String = ""
        Public Property Ypoloipo As Decimal = 0
    End Class

    Public Property Fields As New Record
    Private Find As String = "%"

    Sub New()
    End Sub

    Sub New(_Find As String)
        Find = _Find
    End Sub

    ''' <summary>
    ''' The default Kind of a new record of that type; group_GenikoType has none of its own.
    ''' </summary>
    Public Function ReadProhema(type As TypeOfSynFl) As String
        Select Case type
            Case TypeOfSynFl.CustomerOnly
                Return "1"
            Case TypeOfSynFl.Trapeza
                Return "2"
            Case Else
                Return "0"
        End Select
    End Function

    Public Function ReadTitle(type As TypeOfSynFl) As String
        Select Case type
            Case TypeOfSynFl.Pelatis
                Return "Πελάτες"
            Case TypeOfSynFl.Sxetizomenos
                Return "Επαφές"
            Case TypeOfSynFl.CustomerOnly
                Return "Φορείς"
            Case TypeOfSynFl.Trapeza
                Return "Τράπεζες"
            Case Else
                Return "Συναλλασσόμενοι"
        End Select
    End Function

    ''' <summary>
    ''' The records of the type's Kind (every kind for group_GenikoType) that match the search text;
    ''' Pelatis, the payer of a participation, also lists the organisations that pay (CustomerOnly's Kind).
    ''' The last three arguments are the callers' and change nothing here.
    ''' </summary>
    Public Function ReadZoom(zoom As TypeOfReadZoom, type As TypeOfSynFl, Optional pattern As String = "%",
                             Optional flag As Boolean = True, Optional extra As String = "") As DataTable
        Dim kind As String = If(type = TypeOfSynFl.group_GenikoType, "%", ReadProhema(type))
        Return Table("SELECT ROW_NUMBER() OVER (ORDER BY s.Name, s.id) AS AA, s.id, s.Name, s.Address, s.PhoneNo, s.eMail,
                      f.Name AS ErgodotisName FROM SynFl s LEFT JOIN FilPin f ON f.id = s.Ergodotis
                      WHERE (s.Kind LIKE @p0 OR s.Kind = @p2) AND (s.Name LIKE @p1 OR s.id LIKE @p1 OR s.eMail LIKE @p1 OR s.PhoneNo LIKE @p1)
                      ORDER BY s.Name, s.id", kind, Contains(Find), If(type = TypeOfSynFl.Pelatis, ReadProhema(TypeOfSynFl.CustomerOnly), kind))
    End Function

    Public Function Read(id As String) As String
        Return Fill(Fields, "SELECT s.*, i.Name AS IdiotitaName, e.Name AS EidikotitaName, m.Name AS MapName, m1.Name AS Map1Name,
                             f.Name AS ErgodotisName, k.Name AS KindName, t.Name AS KindOfTaxName, st.Name AS StatusName FROM SynFl s
                             LEFT JOIN FilPin i ON i.id = s.Idiotita LEFT JOIN FilPin e ON e.id = s.Eidikotita
                             LEFT JOIN FilPin m ON m.id = s.Map LEFT JOIN FilPin m1 ON m1.id = s.Map1 LEFT JOIN FilPin f ON f.id = s.Ergodotis
                             LEFT JOIN ParPin k ON k.Type = 'SynFl' AND k.id = s.Kind LEFT JOIN ParPin t ON t.Type = 'KindOfTax' AND t.id = s.KindOfTax
                             LEFT JOIN ParPin st ON st.Type = 'Status' AND st.id = s.Status WHERE s.id = @p0", id)
    End Function

    ''' <summary>
    ''' The balance of the record read: its debits less its credits over every movement.
    ''' </summary>
    Public Function ReadYpoloipo(find As String) As String
        Dim dt As DataTable = Table("SELECT COALESCE(SUM(CASE WHEN k.Xreosi = 1 THEN q.Summary ELSE -q.Summary END), 0) AS Ypoloipo
                                     FROM KinFlQry q JOIN KoKiKin k ON k.id = q.KoKiKin WHERE q.IdSyn = @p0", Fields.id)
        Fields.Ypoloipo = dt.Rows(0)("Ypoloipo")
        Return ""
    End Function

    Public Function Insert() As String
        If Fields.id = "" Then Fields.id = NextId("", Table("SELECT id FROM SynFl"))
        Return Save("SynFl", Named(), True, "id")
    End Function

    Public Function Update() As String
        Return Save("SynFl", Named(), False, "id")
    End Function

    Public Function Delete(id As String) As String
        Return Exec("DELETE FROM SynFl WHERE id = @p0", id)
    End Function

    ''' <summary>
    ''' A person (Kind "0") is named by last and first name, as the form shows them in place of Name.
    ''' </summary>
    Private Function Named() As Record
        If Fields.Kind.id = "0" AndAlso (Fields.LastName & Fields.FirstName).Trim() <> "" Then
            Fields.Name = (Fields.LastName.Trim() & " " & Fields.FirstName.Trim()).Trim()
        End If
        Return Fields
    End Function
End Class
