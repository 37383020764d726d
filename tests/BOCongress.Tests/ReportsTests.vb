Imports BOCongress

Public Class ReportsTests
    <Fact>
    Public Sub TrialBalanceSplitsOpeningDebitAndCredit()
        Dim contact As String = AddSynFl("Ισοζύγιο " & Key(""))
        ' Two January movements come before the range, 100 then 30, and together they give the
        ' opening balance of 70.
        AddKinFl("06", contact, New Date(2025, 1, 10), 100)
        AddKinFl("05", contact, New Date(2025, 1, 20), 30)
        AddKinFl("06", contact, New Date(2025, 2, 1), 50)
        AddKinFl("05", contact, New Date(2025, 2, 28), 20)
        ' This movement is dated after the range ends, so its 999 must appear in no column.
        AddKinFl("06", contact, New Date(2025, 3, 1), 999)

        ' The range runs from 1 to 28 February, "%" accepts any value, and the rows are ordered by
        ' contact name.
        Dim dt As DataTable = New reports.iso(New Date(2025, 2, 1), New Date(2025, 2, 28), "%", "SynFl.[Name]").getData()
        Dim row As DataRow = dt.Select("idSyn = '" & contact & "'").Single()
        ' The opening balance is 100 − 30 = 70; inside the range the "06" movement of 50 lands in
        ' xreosi and the "05" movement of 20 in pistosi; the closing balance is 70 + 50 − 20 =
        ' 100.
        Assert.Equal(70.0, row("prYpoloipo"))
        Assert.Equal(50.0, row("xreosi"))
        Assert.Equal(20.0, row("pistosi"))
        Assert.Equal(100.0, row("ypoloipo"))
    End Sub

    <Fact>
    Public Sub ContactDetailsFilterBySpecialtyAndArea()
        Dim spec As String = AddPin(FilPin.TypeOfPin.Eidikotita, Key("ep"), "Ορθοπαιδική")
        ' A unique area value keeps contacts from other tests out of the filter.
        Dim area As String = Key("Λάρισα")
        Dim inside As String = AddSynFl("Α " & Key(""), eidikotita:=spec, area:=area)
        ' Of the three contacts, only the first matches both the specialty and the area; each of
        ' the other two misses one of them.
        AddSynFl("Β " & Key(""), eidikotita:=spec, area:="Βόλος")
        AddSynFl("Γ " & Key(""), area:=area)

        ' The specialty list and the area list are the filters, and the other arguments are "%" or
        ' empty.
        Dim dt As DataTable = New reports.ParFl_0("%", "", "%", "%", "%", "%", "%", "", "[Name]",
                                                  New List(Of String) From {spec}, New List(Of String) From {area}).getData("SynFl")
        Assert.Equal(inside, dt.Rows.Cast(Of DataRow).Single()("Id"))
        Assert.Equal("Ορθοπαιδική", dt.Rows(0)("Eidikotita"))
        Assert.Contains(area, New reports.ParFl_0().ReadAreas().Rows.Cast(Of DataRow).Select(Function(r) r("Area").ToString()))
    End Sub

    <Fact>
    Public Sub GeneralStatisticsCountFlagsPricesAndRoles()
        Dim con As String = Key("c")
        Dim role As String = AddPin(FilPin.TypeOfPin.Idiotita, Key("id"), "Νοσηλευτής")
        ' There are four participations and only one has OMI 1, so the share is 1 of 4, which is
        ' 25%.
        For Each omi As Short In {1, 0, 0, 0}
            Dim p As New ParFl()
            p.Fields.idConFl.id = con
            ' Each participant is a new contact with no specialty.
            p.Fields.idSynFl.id = AddSynFl("Σ", eidikotita:="")
            p.Fields.OMI = omi
            ' The OMI 1 participant pays 0 and the others pay 50 each.
            p.Fields.Summary = If(omi = 1, 0D, 50D)
            p.Insert()
        Next
        ' This sets the role on all four rows directly in the table.
        Call New datalayer().Execute("UPDATE ParFl SET Idiotita = @p0 WHERE idConFl = @p1", role, con)

        Dim dt As DataTable = New reports.ParStat().getDataReport(con)
        Assert.Equal("ΓΕΝΙΚΑ", dt.Rows(0)("Idiotita"))
        Assert.Equal("Ομιλητής", dt.Rows(0)("IdiotitaDesc"))
        Assert.Equal(1.0, CDbl(dt.Rows(0)("SumOfPersons")))
        Assert.Equal(25.0, CDbl(dt.Rows(0)("pososto")))
        ' Row 5 opens the "ΤΙΜΕΣ" section.
        Assert.Equal("ΤΙΜΕΣ", dt.Rows(5)("Idiotita"))
        Dim roles As DataRow = dt.Select("IdiotitaDesc = 'Νοσηλευτής'").Single()
        ' All four participations carry the role, so the count is 4 persons and 4 of 4 is 100%.
        Assert.Equal(4.0, CDbl(roles("SumOfPersons")))
        Assert.Equal(100.0, CDbl(roles("pososto")))
    End Sub

    <Fact>
    Public Sub SynFlReportListsTheChosenContacts()
        Dim a As String = AddSynFl("Πρώτος")
        Dim b As String = AddSynFl("Δεύτερος")
        AddSynFl("Τρίτος")
        Dim dt As DataTable = New reports.SynFlReport(New List(Of String) From {a, b}).getData()
        ' Both sides are sorted, so row order does not matter, and the third contact must not
        ' appear.
        Assert.Equal({a, b}.OrderBy(Function(x) x), dt.Rows.Cast(Of DataRow).Select(Function(r) r("id").ToString()).OrderBy(Function(x) x))
    End Sub
End Class
