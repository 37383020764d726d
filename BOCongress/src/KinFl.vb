Imports System.Data

''' <summary>
''' A movement (Κίνηση) of a party: receipt, charge, credit, payment and the rest, keyed by kind, series
''' and document number.
''' </summary>
Public Class KinFl
    Public Enum PinaxKin
        GiaExoterikhXrhsh
    End Enum

    Public Class Record
        Public Property KoKiKin As New RefField
        Public Property Seira As New RefField
        Public Property id As String = ""
        Public Property RegistryDate As Date = Date.Today
        Public Property idSyn As New RefField
        Public Property Congress As New RefField
        Public Property Cash As New RefField
        Public Property Summary As Decimal = 0
        Public Property Status As New RefField
        Public Property AitiKin As String = ""
        Public Property Memo As String = ""
    End Class

    Public Property Fields As New Record
    Private Find As String = "%"
    Private Sides As Dictionary(Of String, Boolean)

    Sub New()
    End Sub

    Sub New(_Find As String)
        Find = _Find
    End Sub

    ''' <summary>
    ''' The movements of one kind, participations included (series se998), from KinFlQry.
    ''' </summary>
    Public Function ReadZoom(type As KoKiKin.TypeOfKin, pinax As PinaxKin) As DataTable
        Return Table("SELECT q.RegistryDate, q.Congress, q.KoKiKin, k.Name AS DescKoKi, f.Name AS SeiraDescription, q.id,
                      s.Name AS SynFlDescription, q.AitiKin, q.Summary, c.Name AS Cash, cf.Name AS CongressDescription, q.Seira
                      FROM KinFlQry q JOIN KoKiKin k ON k.id = q.KoKiKin LEFT JOIN FilPin f ON f.id = q.Seira
                      LEFT JOIN SynFl s ON s.id = q.IdSyn LEFT JOIN ParPin c ON c.Type = 'Cash' AND c.id = q.Cash
                      LEFT JOIN ConFl cf ON cf.id = q.Congress
                      WHERE k.TypeOfKin = @p0 AND (s.Name LIKE @p1 OR q.AitiKin LIKE @p1 OR q.id LIKE @p1)
                      ORDER BY q.RegistryDate, q.id", type.ToString(), Contains(Find))
    End Function

    ''' <summary>
    ''' The account card of a party: its movements by date, each with its debit, credit and the running
    ''' balance.
    ''' </summary>
    Public Function ReadKartela(idSyn As String) As DataTable
        Dim dt As DataTable = Table("SELECT q.RegistryDate, q.KoKiKin, k.Name AS DescKoKi, f.Name AS SeiraDescription, q.id, q.AitiKin, q.Summary,
                                     CASE WHEN k.Xreosi = 1 THEN q.Summary ELSE 0 END AS Xreosi,
                                     CASE WHEN k.Xreosi = 1 THEN 0 ELSE q.Summary END AS Pistosi, 0.00 AS Ypoloipo, q.Seira
                                     FROM KinFlQry q JOIN KoKiKin k ON k.id = q.KoKiKin LEFT JOIN FilPin f ON f.id = q.Seira
                                     WHERE q.IdSyn = @p0 ORDER BY q.RegistryDate, q.KoKiKin, q.Seira, q.id", idSyn)
        Running(dt, "Ypoloipo")
        Return dt
    End Function

    ''' <summary>
    ''' The movements of the parties summed by month: debit, credit and each party's running balance.
    ''' </summary>
    Public Function ReadMonths(ids As List(Of String)) As DataTable
        Dim dt As DataTable = Table("SELECT q.IdSyn, s.Name, YEAR(q.RegistryDate) AS Etos, MONTH(q.RegistryDate) AS Minas,
                                     SUM(CASE WHEN k.Xreosi = 1 THEN q.Summary ELSE 0 END) AS Xreosi,
                                     SUM(CASE WHEN k.Xreosi = 1 THEN 0 ELSE q.Summary END) AS Pistosi, 0.00 AS Ypoloipo
                                     FROM KinFlQry q JOIN KoKiKin k ON k.id = q.KoKiKin LEFT JOIN SynFl s ON s.id = q.IdSyn
                                     WHERE FIND_IN_SET(q.IdSyn, @p0) > 0 GROUP BY q.IdSyn, s.Name, YEAR(q.RegistryDate), MONTH(q.RegistryDate)
                                     ORDER BY q.IdSyn, Etos, Minas", String.Join(",", ids))
        Running(dt, "Ypoloipo", "IdSyn")
        Return dt
    End Function

    ''' <summary>
    ''' Fills column with the running sum of Xreosi less Pistosi, from zero again where group changes.
    ''' </summary>
    Private Shared Sub Running(dt As DataTable, column As String, Optional group As String = Nothing)
        Dim balance As Decimal = 0
        For i As Integer = 0 To dt.Rows.Count - 1
            If group IsNot Nothing AndAlso i > 0 AndAlso dt.Rows(i)(group) <> dt.Rows(i - 1)(group) Then balance = 0
            balance += dt.Rows(i)("Xreosi") - dt.Rows(i)("Pistosi")
            dt.Rows(i)(column) = balance
        Next
    End Sub

    ''' <summary>
    ''' Reads the movement whose key is set in Fields.KoKiKin.id, Fields.Seira.id and Fields.id.
    ''' </summary>
    Public Function Read() As String
        Return Fill(Fields, "SELECT m.*, k.Name AS KoKiKinName, f.Name AS SeiraName, s.Name AS idSynName, c.Name AS CongressName,
                             h.Name AS CashName, t.Name AS StatusName FROM KinFl m
                             LEFT JOIN KoKiKin k ON k.id = m.KoKiKin LEFT JOIN FilPin f ON f.id = m.Seira
                             LEFT JOIN SynFl s ON s.id = m.idSyn LEFT JOIN ConFl c ON c.id = m.Congress
                             LEFT JOIN ParPin h ON h.Type = 'Cash' AND h.id = m.Cash LEFT JOIN ParPin t ON t.Type = 'idKinhseis' AND t.id = m.Status
                             WHERE m.KoKiKin = @p0 AND m.Seira = @p1 AND m.id = @p2", Fields.KoKiKin.id, Fields.Seira.id, Fields.id)
    End Function

    ''' <summary>
    ''' A new movement with no document number gets the next number of its kind and series.
    ''' </summary>
    Public Function Insert() As String
        If Fields.id = "" Then Fields.id = NextId("", Table("SELECT id FROM KinFl WHERE KoKiKin = @p0 AND Seira = @p1", Fields.KoKiKin.id, Fields.Seira.id))
        Return Save("KinFl", Fields, True, "KoKiKin", "Seira", "id")
    End Function

    Public Function Update() As String
        Return Save("KinFl", Fields, False, "KoKiKin", "Seira", "id")
    End Function

    Public Function Delete() As String
        Return Exec("DELETE FROM KinFl WHERE KoKiKin = @p0 AND Seira = @p1 AND id = @p2", Fields.KoKiKin.id, Fields.Seira.id, Fields.id)
    End Function

    ''' <summary>
    ''' The debit part (xreosi True) or the credit part (False) of an amount of the movement kind: the
    ''' whole amount on the kind's side, 0 on the other.
    ''' </summary>
    Public Function GetXreosiPistosi(summary As Object, kokikin As Object, xreosi As Boolean) As Double
        If Sides Is Nothing Then
            Sides = New Dictionary(Of String, Boolean)(StringComparer.OrdinalIgnoreCase)
            For Each r As DataRow In Table("SELECT id, Xreosi FROM KoKiKin").Rows
                Sides(r("id")) = (r("Xreosi") = 1)
            Next
        End If
        If IsDBNull(summary) OrElse Not Sides.ContainsKey(kokikin.ToString()) OrElse Sides(kokikin.ToString()) <> xreosi Then Return 0
        Return CDbl(summary)
    End Function
End Class
