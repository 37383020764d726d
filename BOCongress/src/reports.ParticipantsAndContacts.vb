' Builds the data tables behind several RDLC reports by composing SQL text, reading it through
' datalayer.ReadDataTable and, for the statistics, post-processing the rows in memory. ParFl_0
' takes its filters in the constructor and turns them into LIKE conditions and OR groups over
' either ParFl or SynFl, with ReportPath and getData applying the same test to the table name.
' ParStat.getData groups ParFl by one column picked from TypePin and adds a percentage per group,
' and getDataReport stacks four such groupings under labels and puts the GeneralData.Read counts
' on top. SynFlReport returns whole SynFl rows for a list of ids. Caller values placed inside
' quotes go through SqlText, and sort expressions go through SqlOrderBy.
Imports System.Data
Imports alphaFrameWork
Imports System.Data.SqlClient
Imports System.Text.RegularExpressions

Partial Public Class reports

    ''' <summary>
    ''' Doubles each single quote so a value can sit inside a '...' SQL literal, e.g. O'Brien
    ''' becomes O''Brien. The LIKE wildcards % and _ pass through unchanged, so callers can send
    ''' patterns such as "%" to match anything.
    ''' </summary>
    Friend Shared Function SqlText(value As String) As String
        Return Replace(value, "'", "''")
    End Function

    ''' <summary>
    ''' Returns the sort expression only when it is made up of word characters, whitespace, dots,
    ''' commas and square brackets, such as "SynFl.[Name], Id". Anything else, like a quote or a
    ''' parenthesis, throws ArgumentException. Nothing and "" pass the check and are returned as
    ''' they are.
    ''' </summary>
    Private Shared Function SqlOrderBy(value As String) As String
        If value IsNot Nothing AndAlso Not Regex.IsMatch(value, "^[\w\s\.,\[\]]*$") Then
            Throw New ArgumentException("Invalid sort expression.", "value")
        End If
        Return value
    End Function

    ''' <summary>
    ''' Keeps the filter values for a participant or customer listing. They are fixed at
    ''' construction and read by getData. With the parameterless constructor every string filter is
    ''' "", so a whole-pattern filter such as Synedrio then matches only rows whose column is null
    ''' or empty.
    ''' </summary>
    Public Class ParFl_0
        Private Synedrio As String = ""
        Private Onoma As String = ""
        Private Order As String = ""
        Private Idiotita As String = ""
        Private Ergodotis As String = ""
        Private Customer As String = ""
        Private Map As String = ""
        Private Map1 As String = ""
        Private Map2 As String = ""
        Private Address As String
        Private Eidikotites As New List(Of String)
        Private Area As New List(Of String)
        ''' <summary>
        ''' Uses the same case-sensitive test as getData. Exactly "ParFl" gives the ParFl_0 layout,
        ''' and any other value, "parfl" included, gives ParFl_1.
        ''' </summary>
        Public Function ReportPath(Table As String) As String
            If Table = "ParFl" Then
                Return "reports\rdlc\ParFl_0Report.rdlc"
            Else
                Return "reports\rdlc\ParFl_1Report.rdlc"
            End If
        End Function

        Sub New()

        End Sub

        ''' <summary>
        ''' The two lists are kept by reference, so changes the caller makes later show up in the
        ''' next getData call. Passing Nothing for either list makes getData throw when it reads
        ''' Count.
        ''' </summary>
        Sub New(_Synedrio As String, _Onoma As String, _Idiotita As String, _Ergodotis As String,
                _Customer As String,
                _Map As String,
                _Map1 As String,
                _Map2 As String,
                _Order As String,
                _Eidikotites As List(Of String),
                _Area As List(Of String))
            Synedrio = _Synedrio
            Onoma = _Onoma
            Order = _Order
            Idiotita = _Idiotita
            Ergodotis = _Ergodotis
            Customer = _Customer
            Map = _Map
            Map1 = _Map1
            Map2 = _Map2
            Eidikotites = _Eidikotites
            Area = _Area
        End Sub

        ''' <summary>
        ''' Synedrio, Idiotita, Map, Map1, Ergodotis and Customer are used as whole LIKE patterns,
        ''' so the caller passes "%" to accept any value. Onoma and Map2 are wrapped in % and match
        ''' anywhere inside the column. ISNULL makes null columns compare as empty strings, so "%"
        ''' also keeps null rows.
        ''' </summary>
        Public Function getData(table As String) As DataTable
            Dim sconx As New datalayer
            Dim SqlString As String = ""
            Dim Eidikotita As String = ""
            Dim dt As DataTable
            Dim AreaFilter As String

            ' Turns the Eidikotites ids into one bracketed OR group, e.g. {"5","7"} gives " And (
            ' filpin.id = '5' OR  filpin.id = '7')". An empty list adds no condition.
            If Eidikotites.Count > 0 Then Eidikotita = " And ("
            For i As Integer = 0 To Eidikotites.Count - 1
                If i > 0 Then Eidikotita &= " OR "
                Eidikotita &= " filpin.id = '" & SqlText(Eidikotites(i)) & "'"
            Next
            If Eidikotites.Count > 0 Then Eidikotita &= ")"

            AreaFilter = ""
            ' Builds the Area group the same way, but only the SynFl branch appends it, so Area
            ' has no effect when table is "ParFl". Because of ISNULL, passing "" selects rows
            ' whose Area is null.
            If Area.Count > 0 Then AreaFilter = " And ("
            For i As Integer = 0 To Area.Count - 1
                If i > 0 Then AreaFilter &= " OR "
                AreaFilter &= " ISNULL(Area,N'') = '" & SqlText(Area(i)) & "'"
            Next
            If Area.Count > 0 Then AreaFilter &= ")"

            ' The ParFl branch also filters on idConFl and idSynKin. The SynFl branch keeps only
            ' Kind '0' rows and adds the Area group. Both branches return the same column names,
            ' with Eidikotita taken from filpin's Name through the outer join.
            If table = "ParFl" Then
                SqlString = "SELECT ParFl.Id, ParFl.[Name], Address, AddressJob, PhoneNo, PhoneNoJob, eMail, filpin.[Name] AS Eidikotita
                            From ParFl LEFT OUTER JOIN filpin ON ParFl.Eidikotita = filpin.ID  Where   ISNULL(idConFl,N'') Like '" & SqlText(Synedrio) & "'
                            And ISNULL(ParFl.[Name],N'') Like '%" & SqlText(Onoma) & "%'
                            And ISNULL(Idiotita,N'') Like '" & SqlText(Idiotita) & "'                                                                              
                            And ISNULL(Map,N'') Like '" & SqlText(Map) & "'
                            And ISNULL(Map1,N'') Like '" & SqlText(Map1) & "'                            
                            And ISNULL(Map2,N'') Like '%" & SqlText(Map2) & "%'                            
                            And ISNULL(Ergodotis,N'') Like '" & SqlText(Ergodotis) & "'
                            And ISNULL(idSynKin,N'') Like '" & SqlText(Customer) & "'
                             " & Eidikotita & "
                    Order By " & SqlOrderBy(Order)
            Else
                SqlString = "SELECT SynFl.Id, SynFl.[Name], Address, AddressJob, PhoneNo, PhoneNoJob, eMail, filpin.[Name] AS Eidikotita
                            From SynFl LEFT OUTER JOIN filpin ON SynFl.Eidikotita = filpin.ID   Where   Kind = '0'
                            And ISNULL(SynFl.[Name],N'') Like '%" & SqlText(Onoma) & "%'
                            And ISNULL(Idiotita,N'') Like '" & SqlText(Idiotita) & "'                                                                                 
                            And ISNULL(Map,N'') Like '" & SqlText(Map) & "'
                            And ISNULL(Map1,N'') Like '" & SqlText(Map1) & "'                            
                            And ISNULL(Map2,N'') Like '%" & SqlText(Map2) & "%'                            
                            And ISNULL(Ergodotis,N'') Like '" & SqlText(Ergodotis) & "'                            
                             " & Eidikotita & AreaFilter & "
                    Order By " & SqlOrderBy(Order)
            End If
            dt = sconx.ReadDataTable(SqlString, "", "")
            Return dt
        End Function
        ''' <summary>
        ''' Returns each distinct SynFl Area in order. A null Area comes back as one row of its own.
        ''' These values are the ones the Area list in getData compares against.
        ''' </summary>
        Public Function ReadAreas() As DataTable
            Dim sconx As New datalayer
            Return sconx.ReadDataTable("SELECT Distinct Area As Area FROM SynFl Order By Area", "", "")
        End Function
    End Class
    ''' <summary>
    ''' Counts or sums participants of one congress per value of a chosen column and adds each
    ''' group's percentage of the total. getDataReport combines several of these groupings with the
    ''' GeneralData figures into one table.
    ''' </summary>
    Public Class ParStat
        Public ReportPath As String = "reports\rdlc\staReport.rdlc"
        Public Enum TypePin
            Idiotita = 0
            Eidikotita = 1
            Thesi = 2
            Thesi1 = 3
        End Enum
        ''' <summary>
        ''' Returns a label for the two-letter prefix of a pin id, using the same prefixes as
        ''' GetIdiotitaFromIdPin; any unknown prefix gets the last label. Ids of two characters or
        ''' fewer give "", and a Nothing id throws on Length.
        ''' </summary>
        Public Function GetDescriptionFromIdPin(IdPin As String) As String
            If IdPin.Length <= 2 Then Return ""
            Select Case IdPin.Substring(0, 2)
                Case "to"
                    Return "Θέση"
                Case "tt"
                    Return "Θέση 1"
                Case "ep"
                    Return "Ειδικότητα"
                Case Else
                    Return "Ιδιότητα"
            End Select
        End Function
        ''' <summary>
        ''' These prefixes must stay in step with GetDescriptionFromIdPin and GetIdiotita. The
        ''' returned name goes into SQL unquoted as a column name.
        ''' </summary>
        Public Function GetIdiotitaFromIdPin(IdPin As String) As String
            ' GeneralData.Read skips this call for "%" and "", so only longer ids reach it from
            ' there.
            If IdPin.Length > 2 Then
                Select Case IdPin.Substring(0, 2)
                    Case "to"
                        Return "Map"
                    Case "tt"
                        Return "Map1"
                    Case "ep"
                        Return "Eidikotita"
                    Case Else
                        Return "Idiotita"
                End Select
            Else
                Return ""
            End If
        End Function
        ''' <summary>
        ''' Gives the ParFl column to group by; Idiotita and any undefined enum value fall to
        ''' "Idiotita". No return type is declared, so the result is an Object, which getData stores
        ''' in a String.
        ''' </summary>
        Private Function GetIdiotita(type As TypePin)
            Select Case type
                Case TypePin.Thesi1
                    Return "Map1"
                Case TypePin.Eidikotita
                    Return "Eidikotita"
                Case TypePin.Thesi
                    Return "Map"
                Case Else
                    Return "Idiotita"
            End Select
        End Function
        ''' <summary>
        ''' Groups participants of one congress by the chosen column and keeps only rows whose CD is
        ''' not '1'; a null CD also fails that test. Each group returns its value, the filpin name,
        ''' and either the head count or, when Ajia is set, the sum of Summary. When All is False,
        ''' rows are further limited to those whose prefix-selected column equals IdPin. The pososto
        ''' column starts at 0.00 and is filled in afterwards.
        ''' </summary>
        Public Function getData(SynedrioId As String, Ajia As Boolean, type As TypePin, All As Boolean, IdPin As String) As DataTable
            Dim gidiotita As String = GetIdiotita(type)
            Dim gAnd As String = ""
            Dim dtsql As New datalayer
            Dim SqlString As String = ""
            Dim Ajiasql = "COUNT(ParFl.id)"
            If Ajia Then Ajiasql = "Sum(ParFl.Summary)"
            If Not All Then gAnd = " And " & GetIdiotitaFromIdPin(IdPin) & "='" & SqlText(IdPin) & "' "
            SqlString = "SELECT ParFl." & gidiotita & " As Idiotita, filpin.Name As IdiotitaDesc, " & Ajiasql & " AS SumOfPersons, 0.00 as pososto
                          From ParFl LEFT OUTER JOIN filpin ON ParFl." & gidiotita & " = filpin.ID Where ParFl.CD <> '1' And idConFl = '" & SqlText(SynedrioId) & "'" & gAnd &
                        "GROUP BY ParFl." & gidiotita & ", filpin.Name"
            Dim dt As DataTable = dtsql.ReadDataTable(SqlString, "", "")
            ' The first pass totals SumOfPersons over all groups, so the second pass can give each
            ' group its share of that total.
            Dim syn As Double = 0
            For l As Integer = 0 To dt.Rows.Count - 1
                syn += dt.Rows(l)("SumOfPersons")
            Next
            For l As Integer = 0 To dt.Rows.Count - 1
                ' E.g. groups of 3 and 1 give syn 4, so pososto is 75 and 25; one group of three
                ' equal groups gives 33.33 after rounding to two places. A zero total, or a group
                ' value of zero or less, gets 0, which also avoids dividing by zero.
                If syn > 0 And dt.Rows(l)("SumOfPersons") > 0 Then
                    dt.Rows(l)("pososto") = Math.Round(((dt.Rows(l)("SumOfPersons") * 100) / syn), 2)
                Else
                    dt.Rows(l)("pososto") = 0
                End If
            Next
            Return dt
        End Function
        ''' <summary>
        ''' Builds one statistics table for a congress and returns it. Final row order is the OMI
        ''' row with the top label, then YLI, PIS, PAR, PRO, then the TIM rows with the first one
        ''' labelled. The four groupings follow in the order Idiotita, Eidikotita, Thesi, Thesi1,
        ''' each labelled on its first row.
        ''' </summary>
        Public Function getDataReport(id As String) As DataTable
            ' This first result sets the column layout for all rows added later. All is True in
            ' every call, so the "%" IdPin never reaches a filter.
            Dim dt As DataTable = getData(id, False, TypePin.Idiotita, True, "%")
            For i As Integer = 0 To dt.Rows.Count - 1
                ' Putting a section label in Idiotita overwrites the grouped value. Afterwards
                ' only IdiotitaDesc tells the rows of a section apart.
                If i = 0 Then dt.Rows(i)("Idiotita") = "ΙΔΙΟΤΗΤΑ" Else dt.Rows(i)("Idiotita") = ""
            Next
            Dim dtEid As DataTable = getData(id, False, TypePin.Eidikotita, True, "%")
            For i As Integer = 0 To dtEid.Rows.Count - 1
                If i = 0 Then dtEid.Rows(i)("Idiotita") = "ΕΙΔΙΚΟΤΗΤΑ" Else dtEid.Rows(i)("Idiotita") = ""
                ' Copies values by column position, which relies on every getData result having
                ' the same column order.
                Dim row As DataRow = dt.NewRow
                For j As Integer = 0 To dt.Columns.Count - 1
                    row(j) = dtEid.Rows(i)(j)
                Next
                dt.Rows.Add(row)
            Next

            Dim dtThe As DataTable = getData(id, False, TypePin.Thesi, True, "%")
            For i As Integer = 0 To dtThe.Rows.Count - 1
                If i = 0 Then dtThe.Rows(i)("Idiotita") = "ΘΕΣΗ" Else dtThe.Rows(i)("Idiotita") = ""
                Dim row As DataRow = dt.NewRow
                For j As Integer = 0 To dt.Columns.Count - 1
                    row(j) = dtThe.Rows(i)(j)
                Next
                dt.Rows.Add(row)
            Next
            Dim dtThe1 As DataTable = getData(id, False, TypePin.Thesi1, True, "%")
            For i As Integer = 0 To dtThe1.Rows.Count - 1
                If i = 0 Then dtThe1.Rows(i)("Idiotita") = "ΘΕΣΗ 1" Else dtThe1.Rows(i)("Idiotita") = ""
                Dim row As DataRow = dt.NewRow
                For j As Integer = 0 To dt.Columns.Count - 1
                    row(j) = dtThe1.Rows(i)(j)
                Next
                dt.Rows.Add(row)
            Next
            Dim gen As New GeneralData
            Dim genfie As GeneralData.Fields
            genfie = gen.Read(id, "%")
            ' Walks TIM from the last row to the first and inserts each at position 0, so the rows
            ' keep their original order and TIM row 0 ends up on top with the label. Only
            ' Description, CountOfPersons and Pososto are carried over.
            For i As Integer = genfie.TIM.Rows.Count - 1 To 0 Step -1
                Dim row As DataRow = dt.NewRow
                If i = 0 Then row("Idiotita") = "ΤΙΜΕΣ" Else row("Idiotita") = ""
                row("IdiotitaDesc") = genfie.TIM.Rows(i)("Description")
                row("SumOfPersons") = genfie.TIM.Rows(i)("CountOfPersons")
                row("Pososto") = genfie.TIM.Rows(i)("Pososto")
                dt.Rows.InsertAt(row, 0)
            Next

            ' Each summary row is inserted at position 0, so the last one inserted, OMI, ends up
            ' first. Reordering these blocks reorders the top of the report.
            With genfie.PRO
                Dim row As DataRow = dt.NewRow
                row("Idiotita") = ""
                row("IdiotitaDesc") = .Description
                row("SumOfPersons") = .Posothta
                row("Pososto") = .Pososto
                dt.Rows.InsertAt(row, 0)
            End With
            With genfie.PAR
                Dim row As DataRow = dt.NewRow
                row("Idiotita") = ""
                row("IdiotitaDesc") = .Description
                row("SumOfPersons") = .Posothta
                row("Pososto") = .Pososto
                dt.Rows.InsertAt(row, 0)
            End With
            With genfie.PIS
                Dim row As DataRow = dt.NewRow
                row("Idiotita") = ""
                row("IdiotitaDesc") = .Description
                row("SumOfPersons") = .Posothta
                row("Pososto") = .Pososto
                dt.Rows.InsertAt(row, 0)
            End With
            With genfie.YLI
                Dim row As DataRow = dt.NewRow
                row("Idiotita") = ""
                row("IdiotitaDesc") = .Description
                row("SumOfPersons") = .Posothta
                row("Pososto") = .Pososto
                dt.Rows.InsertAt(row, 0)
            End With
            With genfie.OMI
                Dim row As DataRow = dt.NewRow
                row("Idiotita") = "ΓΕΝΙΚΑ"
                row("IdiotitaDesc") = .Description
                row("SumOfPersons") = .Posothta
                row("Pososto") = .Pososto
                dt.Rows.InsertAt(row, 0)
            End With
            Return dt
        End Function
        ''' <summary>
        ''' Reads the headline figures of a congress. It counts participants flagged in each of five
        ''' columns and gives a breakdown by Summary value, each with its share of all participants.
        ''' </summary>
        Public Class GeneralData
            ''' <summary>
            ''' Holds the result of Read. Every member starts non-null, so callers can read each one
            ''' even when Read does not get to fill it.
            ''' </summary>
            Public Class Fields
                Public Property OMI As New GeneralData.Detail
                Public Property YLI As New GeneralData.Detail
                Public Property PIS As New GeneralData.Detail
                Public Property PAR As New GeneralData.Detail
                Public Property PRO As New GeneralData.Detail
                Public Property TIM As New DataTable
            End Class
            ''' <summary>
            ''' One counted category. Posothta is the count and Pososto its percentage of all
            ''' matching participants; Read leaves Ajia and AjiaPososto at 0.
            ''' </summary>
            Public Class Detail
                Public Description As String = ""
                Public Posothta As Double = 0
                Public Pososto As Double = 0
                Public Ajia As Double = 0
                Public AjiaPososto As Double = 0
            End Class
            ''' <summary>
            ''' Reads the total into Synolo first, then reuses the same WHERE text with one extra
            ''' flag condition per category. An idPin of "%" or "" adds no filter. Any other value
            ''' keeps only rows whose prefix-selected column is LIKE idPin.
            ''' </summary>
            Public Function Read(idCon As String, idPin As String) As GeneralData.Fields
                ' Any failing statement is skipped, so a failed read leaves its fields at their
                ' defaults instead of raising to the caller. For example, an empty result makes
                ' dt.Rows(0) fail and Posothta stays 0; a failed total leaves Synolo 0 and every
                ' percentage 0.
                On Error Resume Next
                Dim Sqlsets As String = ""
                Dim sqlstr As String = ""
                Dim ds As New datalayer
                Dim res As New GeneralData.Fields
                ' A new ParStat is created only to call GetIdiotitaFromIdPin, which uses no
                ' instance state.
                If idPin <> "%" And idPin <> "" Then Sqlsets = " And " & New ParStat().GetIdiotitaFromIdPin(idPin) & " Like '" & SqlText(idPin) & "' "
                sqlstr = "Select Count(Id) As CountOfPersons From ParFl Where idConFl = '" & SqlText(idCon) & "'" & Sqlsets
                Dim dt As New DataTable
                Dim Synolo As Double
                dt = ds.ReadDataTable(sqlstr, "", "")
                ' Synolo is the denominator of every percentage below. Unlike ParStat.getData, it
                ' does not exclude CD '1' rows.
                Synolo = CDbl(dt.Rows(0)("CountOfPersons"))
                dt = New DataTable
                'OMI
                dt = ds.ReadDataTable(sqlstr & " And OMI = '1'", "", "")
                With res.OMI
                    .Description = "Ομιλητής"
                    .Posothta = dt.Rows(0)("CountOfPersons")
                    ' E.g. 12 flagged out of 48 gives 25. A zero count or a zero total gives 0.
                    If .Posothta > 0 And Synolo > 0 Then
                        .Pososto = Math.Round(((.Posothta * 100) / Synolo), 2)
                    Else
                        .Pososto = 0
                    End If
                End With
                'YLI
                dt = New DataTable
                dt = ds.ReadDataTable(sqlstr & " And YLI = '1'", "", "")
                With res.YLI
                    .Description = "Παροχή υλικού"
                    .Posothta = dt.Rows(0)("CountOfPersons")
                    If .Posothta > 0 And Synolo > 0 Then
                        .Pososto = Math.Round(((.Posothta * 100) / Synolo), 2)
                    Else
                        .Pososto = 0
                    End If
                End With
                'PIS
                dt = New DataTable
                dt = ds.ReadDataTable(sqlstr & " And PIS = '1'", "", "")
                With res.PIS
                    .Description = "Παροχή Πιστοποιητικού"
                    .Posothta = dt.Rows(0)("CountOfPersons")
                    If .Posothta > 0 And Synolo > 0 Then
                        .Pososto = Math.Round(((.Posothta * 100) / Synolo), 2)
                    Else
                        .Pososto = 0
                    End If
                End With
                'PAR
                dt = New DataTable
                dt = ds.ReadDataTable(sqlstr & " And PAR = '1'", "", "")
                With res.PAR
                    .Description = "Παρουσιάστηκαν"
                    .Posothta = dt.Rows(0)("CountOfPersons")
                    If .Posothta > 0 And Synolo > 0 Then
                        .Pososto = Math.Round(((.Posothta * 100) / Synolo), 2)
                    Else
                        .Pososto = 0
                    End If
                End With
                'PRO
                dt = New DataTable
                dt = ds.ReadDataTable(sqlstr & " And PRO = '1'", "", "")
                With res.PRO
                    .Description = "Προεγγραφές"
                    .Posothta = dt.Rows(0)("CountOfPersons")
                    If .Posothta > 0 And Synolo > 0 Then
                        .Pososto = Math.Round(((.Posothta * 100) / Synolo), 2)
                    Else
                        .Pososto = 0
                    End If
                End With
                'TIM
                sqlstr = "SELECT Summary AS Description, COUNT(Summary) AS CountOfPersons, 0.00 As Pososto, SUM(Summary) AS SumOfPersons, 0.00 As AjiaPososto
                            FROM ParFl WHERE idConFl = '" & SqlText(idCon) & "' " & Sqlsets & " GROUP BY Summary"
                ' This query groups by Summary, so each row is one distinct Summary value with how
                ' many participants have it and the sum of their values. Pososto is that count
                ' over Synolo, and AjiaPososto is the row's sum over the sum of all rows. E.g.
                ' values 50, 50 and 100 with Synolo 3 give Pososto 66.67 and 33.33, and both rows
                ' sum to 100 out of 200, so AjiaPososto is 50 each.
                dt = New DataTable
                dt = ds.ReadDataTable(sqlstr, "", "")
                Dim Syna As Double = 0
                For i As Integer = 0 To dt.Rows.Count - 1
                    Syna += dt.Rows(i)("SumOfPersons")
                Next
                For i As Integer = 0 To dt.Rows.Count - 1
                    With dt.Rows(i)
                        If .Item("CountOfPersons") > 0 And Synolo > 0 Then
                            .Item("Pososto") = Math.Round(((.Item("CountOfPersons") * 100) / Synolo), 2)
                        Else
                            .Item("Pososto") = 0
                        End If
                        If .Item("SumOfPersons") > 0 And Syna > 0 Then
                            .Item("AjiaPososto") = Math.Round(((.Item("SumOfPersons") * 100) / Syna), 2)
                        Else
                            .Item("AjiaPososto") = 0
                        End If
                    End With
                Next
                res.TIM = dt
                Return res
            End Function
        End Class

    End Class
    Public Class SynFlReport
        Sub New(_id As List(Of String))
            Id = _id
        End Sub

        Public ReportPath As String = "reports\rdlc\SynFlReport.rdlc"

        Dim Id As List(Of String)
        Public Function getData() As DataTable
            Dim i As Integer = 0
            ' Starting from a condition that is never true lets every id append the same Or text,
            ' e.g. {"A","B"} gives " Where 1 = 0 Or Id = 'A' Or Id = 'B'".
            Dim SqlWhere As String = " Where 1 = 0"
            For i = 0 To Id.Count - 1
                ' Ids are ORed together, so every listed customer is returned, and none without ids.
                SqlWhere &= " Or Id = '" & SqlText(Id(i)) & "'"
            Next
            Dim sqlstr As String = "SELECT * FROM SynFl " & SqlWhere
            Dim dt As DataTable = New datalayer().ReadDataTable(sqlstr, "", "")
            Return dt
        End Function
    End Class
End Class
