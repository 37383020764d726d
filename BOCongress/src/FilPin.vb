Imports System.Data

''' <summary>
''' The lookup lists (categories, roles, specialties, positions, employers, document series) and the
''' settings (xr...), one table; Type names the list. Names that callers give one list share its value.
''' </summary>
Public Class FilPin
    Public Enum TypeOfPin
        Congress_Category = 1
        Congress_Character = 2
        Idiotites = 2
        Idiotita = 2
        Category = 3
        ISOZ_Engegrafhs = 4
        Isoz_Omad_Ant_Dikaiou = 5
        Eidikotites = 6
        Eidikotita = 6
        Thesis = 7
        Map = 7
        Enotites = 8
        Map1 = 8
        Ergodotis = 9
        Foreas = 9
    End Enum

    Public Class Record
        Public Property id As String = ""
        Public Property Name As String = ""
    End Class

    Public Property Fields As New Record
    Private Find As String = "%"
    ' The first letters of the new codes of each list, by the list's value.
    Private Shared ReadOnly Prefixes() As String = {"xr", "sk", "id", "ek", "sa", "se", "ep", "to", "tt", "ks"}

    Sub New()
    End Sub

    Sub New(_Find As String)
        Find = _Find
    End Sub

    ''' <summary>
    ''' "" when the record was found and read into Fields, otherwise the message.
    ''' </summary>
    Public Function Read(id As String) As String
        Return Fill(Fields, "SELECT id, Name FROM FilPin WHERE id = @p0", id)
    End Function

    Public Function ReadZoom(type As TypeOfPin) As DataTable
        Return Table("SELECT id, Name FROM FilPin WHERE Type = @p0 AND (Name LIKE @p1 OR id LIKE @p1) ORDER BY Name, id", CInt(type), Contains(Find))
    End Function

    ''' <summary>
    ''' A new entry of the list; with no code it gets the list's first letters and the next number.
    ''' </summary>
    Public Function Insert(type As TypeOfPin) As String
        If Fields.id = "" Then Fields.id = NextId(Prefixes(type), Table("SELECT id FROM FilPin WHERE id LIKE @p0", Prefixes(type) & "%"))
        Return Exec("INSERT INTO FilPin (id, Name, Type) VALUES (@p0, @p1, @p2)", Fields.id, Fields.Name, CInt(type))
    End Function

    Public Function Update() As String
        Return Save("FilPin", Fields, False, "id")
    End Function

    Public Function Delete(id As String) As String
        Return Exec("DELETE FROM FilPin WHERE id = @p0", id)
    End Function

    Public Function ReadTitle(type As TypeOfPin) As String
        Select Case type
            Case TypeOfPin.Congress_Category
                Return "Κατηγορίες συνεδρίων"
            Case TypeOfPin.Idiotites
                Return "Ιδιότητες"
            Case TypeOfPin.Category
                Return "Κατηγορίες εργασιών"
            Case TypeOfPin.ISOZ_Engegrafhs
                Return "Σειρές εγγραφών ισοζυγίου"
            Case TypeOfPin.Isoz_Omad_Ant_Dikaiou
                Return "Τύποι παραστατικών / Σειρές"
            Case TypeOfPin.Eidikotites
                Return "Ειδικότητες"
            Case TypeOfPin.Thesis
                Return "Θέσεις"
            Case TypeOfPin.Enotites
                Return "Θέσεις 1"
            Case Else
                Return "Φορείς"
        End Select
    End Function
End Class
