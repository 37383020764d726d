Imports System.Data
Imports alphaFrameWork

''' <summary>
''' A reference to a record of another table: its key, and after a Read the joined name.
''' </summary>
Public Class RefField
    Public Property id As String = ""
    Public Property Name As String = ""
End Class

''' <summary>
''' The contact of a participation, with the name of its employer (Φορέας).
''' </summary>
Public Class SynFlRef
    Inherits RefField
    Public Property Ergodotis As String = ""
End Class

''' <summary>
''' What the business objects share: parameterised reads and writes through datalayer, and the copy of
''' a row to and from a Fields object, property by column name.
''' </summary>
Friend Module Db
    Friend Function Table(sql As String, ParamArray values() As Object) As DataTable
        Return New datalayer().ReadTable(sql, values)
    End Function

    ''' <summary>
    ''' Runs one statement; "" on success, otherwise the message to show.
    ''' </summary>
    Friend Function Exec(sql As String, ParamArray values() As Object) As String
        Try
            Call New datalayer().Execute(sql, values)
            Return ""
        Catch ex As Exception
            Return ex.Message
        End Try
    End Function

    ''' <summary>
    ''' A contains-match LIKE pattern for a search text; "%" and "" match everything.
    ''' </summary>
    Friend Function Contains(find As String) As String
        Return "%" & find & "%"
    End Function

    ''' <summary>
    ''' Fills fields from the first row the query returns and gives "", or leaves them and gives the
    ''' message when there is none. A reference object P takes its id from column P and its other
    ''' members from P plus their names (PName, PErgodotis).
    ''' </summary>
    Friend Function Fill(fields As Object, sql As String, ParamArray values() As Object) As String
        Dim dt As DataTable = Table(sql, values)
        If dt.Rows.Count = 0 Then Return "Η εγγραφή δεν βρέθηκε !"
        Dim row As DataRow = dt.Rows(0)
        For Each p In fields.GetType().GetProperties()
            Dim v As Object = p.GetValue(fields)
            If TypeOf v Is RefField Then
                For Each q In v.GetType().GetProperties()
                    Dim col As String = p.Name & If(q.Name = "id", "", q.Name)
                    If dt.Columns.Contains(col) Then q.SetValue(v, Value(row(col), q.PropertyType))
                Next
            ElseIf dt.Columns.Contains(p.Name) Then
                p.SetValue(fields, Value(row(p.Name), p.PropertyType))
            End If
        Next
        Return ""
    End Function

    Private Function Value(v As Object, t As Type) As Object
        If IsDBNull(v) Then
            If t Is GetType(String) Then Return ""
            If t Is GetType(Date) Then Return Date.Today
            Return Activator.CreateInstance(t)
        End If
        Return Convert.ChangeType(v, t)
    End Function

    ''' <summary>
    ''' Inserts the row of fields into table, or updates the row with the same keys. Every property that
    ''' is a column of the table is written, a reference object by its id.
    ''' </summary>
    Friend Function Save(table As String, fields As Object, insert As Boolean, ParamArray keys() As String) As String
        Dim columns As DataColumnCollection = Db.Table("SELECT * FROM " & table & " WHERE 1 = 0").Columns
        Dim names As New List(Of String)
        Dim values As New List(Of Object)
        For Each p In fields.GetType().GetProperties()
            If columns.Contains(p.Name) Then
                Dim v As Object = p.GetValue(fields)
                If TypeOf v Is RefField Then v = CType(v, RefField).id
                names.Add(p.Name)
                values.Add(v)
            End If
        Next
        Dim sql As String
        If insert Then
            sql = "INSERT INTO " & table & " (" & String.Join(", ", names) & ") VALUES (" &
                String.Join(", ", names.Select(Function(n, i) "@p" & i)) & ")"
        Else
            sql = "UPDATE " & table & " SET " & String.Join(", ", names.Select(Function(n, i) n & " = @p" & i)) &
                " WHERE " & String.Join(" AND ", keys.Select(Function(k) k & " = @p" & names.IndexOf(k)))
        End If
        Return Exec(sql, values.ToArray())
    End Function

    ''' <summary>
    ''' The key for a new record: prefix and one more than the largest number that follows the prefix
    ''' in the keys given.
    ''' </summary>
    Friend Function NextId(prefix As String, keys As DataTable) As String
        Dim n As Long = 0
        Dim x As Long
        For Each r As DataRow In keys.Rows
            Dim k As String = r(0).ToString()
            If k.StartsWith(prefix) AndAlso Long.TryParse(k.Substring(prefix.Length), x) AndAlso x > n Then n = x
        Next
        Return prefix & (n + 1).ToString()
    End Function
End Module
