Imports BOCongress

Public Class BusinessObjectsTests
    <Fact>
    Public Sub ConferenceIsSavedAndReadBack()
        ' Insert returns an empty string on success and fills Fields.id; a failure comes back as a
        ' message, not an exception, and every Assert.Equal("", ...) here relies on that.
        Dim c As New ConFl()
        ' Key("") appends 12 hex characters, so the name is unique and the later lookup by name
        ' finds only this conference.
        c.Fields.Name = "Συνέδριο " & Key("")
        c.Fields.Venue = "Αθήνα"
        c.Fields.FromDate = New Date(2026, 5, 3)
        Assert.Equal("", c.Insert())
        Assert.NotEqual("", c.Fields.id)

        Dim r As New ConFl()
        ' A fresh instance reads by id, so the values checked come from the table and not from c's
        ' fields.
        Assert.Equal("", r.Read(c.Fields.id))
        Assert.Equal(c.Fields.Name, r.Fields.Name)
        Assert.Equal(New Date(2026, 5, 3), r.Fields.FromDate)
        r.Fields.Venue = "Πάτρα"
        Assert.Equal("", r.Update())
        ' ReadZoom on an instance built with the unique name returns this conference as row 0, so
        ' the venue seen is the updated one.
        Assert.Equal("Πάτρα", New ConFl(c.Fields.Name).ReadZoom().Rows(0)("Venue"))
        Assert.Equal("", New ConFl().Delete(c.Fields.id))
        ' After Delete, reading the same id returns a non-empty message.
        Assert.NotEqual("", New ConFl().Read(c.Fields.id))
    End Sub

    <Fact>
    Public Sub ParticipationCopiesTheContactAndListsAsACharge()
        Dim spec As String = AddPin(FilPin.TypeOfPin.Eidikotita, Key("ep"), "Καρδιολογία")
        Dim contact As String = AddSynFl("Παπαδόπουλος " & Key(""), eidikotita:=spec)
        Dim p As New ParFl()
        ' Key("c") is a fresh conference id that no ConFl insert has used, yet the insert and the
        ' list below still succeed with it.
        p.Fields.idConFl.id = Key("c")
        p.Fields.idSynFl.id = contact
        ' idSynKin gets the same contact as idSynFl.
        p.Fields.idSynKin.id = contact
        p.Fields.Summary = 120.5D
        ' The list below is expected to show this OMI value of 1 as "X".
        p.Fields.OMI = 1
        Assert.Equal("", p.Insert())

        Dim r As New ParFl()
        Assert.Equal("", r.Read(p.Fields.id))
        Assert.Equal(1, r.Fields.OMI)
        Assert.Equal(120.5D, r.Fields.Summary)
        Assert.StartsWith("Παπαδόπουλος", r.Fields.idSynFl.Name)
        ' The conference id set on Fields narrows the list to this participation, so row 0 is this
        ' participation.
        Dim list As New ParFl("%")
        list.Fields.idConFl.id = p.Fields.idConFl.id
        Dim row As DataRow = list.ReadZoom("CallParticipations", False).Rows(0)
        Assert.Equal("X", row("OMI"))
        ' EidikotitaName is the contact's specialty name, reached through idSynFl.
        Assert.Equal("Καρδιολογία", row("EidikotitaName"))

        Dim s As New SynFl()
        s.Read(contact)
        ' Ypoloipo is expected to equal the participation's Summary of 120.5, so the participation
        ' counts as a charge on the contact's balance.
        s.ReadYpoloipo("")
        Assert.Equal(120.5D, s.Fields.Ypoloipo)
    End Sub

    <Fact>
    Public Sub PaperIsSavedWithAnAuthor()
        Dim con As String = Key("c")
        Dim p As New ParFl()
        p.Fields.idConFl.id = con
        p.Fields.idSynFl.id = AddSynFl("Συγγραφέας")
        Assert.Equal("", p.Insert())
        Dim e As New ErgFl()
        e.Fields.idConFl.id = con
        e.Fields.Title = "Τίτλος"
        Assert.Equal("", e.Insert())
        Dim w As New Writers()
        w.Fields.ErgFl.id = e.Fields.id
        w.Fields.ParFl.id = p.Fields.id
        Assert.Equal("", w.Insert())

        ' ParFlDescription is the author's contact name, reached through the participation.
        Assert.Equal("Συγγραφέας", New Writers("%").ReadZoom(e.Fields.id).Rows(0)("ParFlDescription"))
        Dim list As New ErgFl("%")
        list.Fields.idConFl.id = con
        Assert.Equal(e.Fields.id, list.ReadZoom("CallErgFl").Rows(0)("id"))
        Assert.Equal("", w.Delete())
        ' After the Writers row is deleted, the paper lists zero authors.
        Assert.Equal(0, New Writers("%").ReadZoom(e.Fields.id).Rows.Count)
    End Sub

    <Fact>
    Public Sub ContactIsNamedByLastAndFirstName()
        Dim s As New SynFl()
        ' ReadProhema returns the id of the Sxetizomenos kind, whose name is expected to be
        ' "Πρόσωπο".
        s.Fields.Kind.id = s.ReadProhema(SynFl.TypeOfSynFl.Sxetizomenos)
        s.Fields.LastName = "Νικολάου"
        s.Fields.FirstName = "Ελένη"
        Assert.Equal("", s.Insert())
        Dim r As New SynFl()
        Assert.Equal("", r.Read(s.Fields.id))
        ' Name is never set here; Insert builds it from the last name, a space, then the first
        ' name.
        Assert.Equal("Νικολάου Ελένη", r.Fields.Name)
        Assert.Equal("Πρόσωπο", r.Fields.Kind.Name)
    End Sub

    <Fact>
    Public Sub MovementIsKeyedByKindSeriesAndNumber()
        Dim k As New KoKiKin()
        k.Read(KoKiKin.TypeOfKin.Eisprax_Misthodosias)
        Dim contact As String = AddSynFl("Πληρωτής")
        Dim first As String = AddKinFl(k.Fields.id, contact, Date.Today, 10)
        Dim second As String = AddKinFl(k.Fields.id, contact, Date.Today, 4.25D)
        ' Movements of the same kind in series "se1" are numbered one after another, so the second
        ' id is the first plus one, for example 41 then 42.
        Assert.Equal(CLng(first) + 1, CLng(second))

        Dim m As New KinFl()
        m.Fields.KoKiKin.id = k.Fields.id
        m.Fields.Seira.id = "se1"
        ' A movement is found by kind, series and number together, so all three must be set before
        ' the parameterless Read.
        m.Fields.id = second
        Assert.Equal("", m.Read())
        Assert.Equal("Πληρωτής", m.Fields.idSyn.Name)
        Assert.Equal(KoKiKin.TypeOfKin.Eisprax_Misthodosias, k.ReadTypeOfKin(m.Fields.KoKiKin.id))
        ' The Select keeps only these two ids, because the name "Πληρωτής" is not unique across
        ' tests.
        Assert.Equal(2, New KinFl("Πληρωτής").ReadZoom(KoKiKin.TypeOfKin.Eisprax_Misthodosias, KinFl.PinaxKin.GiaExoterikhXrhsh).Select("SynFlDescription = 'Πληρωτής' AND id IN ('" & first & "', '" & second & "')").Length)
        Assert.Equal("", m.Delete())
        Assert.NotEqual("", m.Read())
    End Sub

    ''' <summary>
    ''' The calls frmConFl.InsertPrices makes: orphan prices dropped, existing prices kept, missing
    ''' roles added at 0.
    ''' </summary>
    <Fact>
    Public Sub PricesAreRebuiltForEveryRole()
        Dim con As String = Key("c")
        Dim kept As String = AddPin(FilPin.TypeOfPin.Congress_Character, Key("id"), "Ιατρός")
        Dim added As String = AddPin(FilPin.TypeOfPin.Idiotites, Key("id"), "Φοιτητής")
        Dim t As New Times()
        t.Fields.Congress.id = con
        t.Fields.Idiothta.id = kept
        t.Fields.Price = 80
        t.Insert()
        ' The second price points at a role key with no FilPin row, which is the orphan that the
        ' loop below must drop.
        t.Fields.Idiothta.id = Key("gone")
        t.Insert()

        Dim fpin As New FilPin("%")
        For Each row As DataRow In t.ReadZoom(con).Rows
            ' FilPin.Read returns a message only when the role id has no row, and only then is the
            ' price deleted.
            If fpin.Read(row("Idiothta").ToString()) <> "" Then
                t.Fields.Congress.id = con
                t.Fields.Idiothta.id = row("Idiothta").ToString()
                t.Delete()
            End If
        Next
        For Each row As DataRow In fpin.ReadZoom(FilPin.TypeOfPin.Congress_Character).Rows
            t.Fields.Congress.id = con
            t.Fields.Idiothta.id = row("Id").ToString()
            ' A price is inserted only when Read reports a missing row, so the existing 80 is not
            ' overwritten with 0.
            If t.Read(con, row("Id").ToString()).Length > 0 Then
                t.Fields.Price = 0.0
                t.Insert()
            End If
        Next

        Dim prices As DataTable = New Times().ReadZoom(con)
        Assert.Equal(80D, CDec(prices.Select("Idiothta = '" & kept & "'")(0)("Price")))
        Assert.Equal(0D, CDec(prices.Select("Idiothta = '" & added & "'")(0)("Price")))
        ' Key("gone") starts with "gone", so LIKE 'gone%' would match the orphan if it were still
        ' there.
        Assert.Empty(prices.Select("Idiothta LIKE 'gone%'"))
        Dim fee As New Times()
        Assert.Equal("", fee.Read(con, kept))
        ' Reading by conference and role fills Fields.Price with the kept 80.
        Assert.Equal(80.0, fee.Fields.Price)
    End Sub

    <Fact>
    Public Sub ErrorsComeBackAsMessages()
        ' A random id matches no contact, so Read returns a message.
        Assert.NotEqual("", New SynFl().Read(Key("none")))
        Assert.NotEqual("", New FilPin().Read(""))
        Dim c As New ConFl()
        c.Fields.id = Key("c")
        Assert.Equal("", c.Insert())
        ' Inserting the same id a second time returns a message containing "Duplicate" instead of
        ' throwing.
        Assert.Contains("Duplicate", c.Insert())
        ' An ordering argument that carries a second statement must make getData throw
        ' ArgumentException, unlike the calls above, which return messages.
        Assert.Throws(Of ArgumentException)(Sub() Call New reports.ParFl_0("%", "", "%", "%", "%", "%", "%", "", "Name; DROP TABLE ParFl", New List(Of String), New List(Of String)).getData("ParFl"))
    End Sub
End Class
