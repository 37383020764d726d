Imports alphaFrameWork

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Keys no other test uses, and the lookup rows that only the settings screens would write.
''' </summary>
Module Db
    ''' <summary>
    ''' Format "N" gives 32 hex digits with no hyphens, and the first 12 follow the prefix, so
    ''' Key("c") gives a 13-character key.
    ''' </summary>
    Function Key(prefix As String) As String
        Return prefix & Guid.NewGuid().ToString("N").Substring(0, 12)
    End Function

    Function AddPin(type As BOCongress.FilPin.TypeOfPin, id As String, name As String) As String
        ' The values bind in order to @p0, @p1 and @p2, with the enum stored as its integer.
        Call New datalayer().Execute("INSERT INTO FilPin (id, Name, Type) VALUES (@p0, @p1, @p2)", id, name, CInt(type))
        Return id
    End Function

    ''' <summary>
    ''' Kind defaults to "0", and the Assert fails the calling test at once if Insert returns a
    ''' message.
    ''' </summary>
    Function AddSynFl(name As String, Optional kind As String = "0", Optional eidikotita As String = "", Optional area As String = "") As String
        Dim s As New BOCongress.SynFl()
        s.Fields.Name = name
        s.Fields.Kind.id = kind
        s.Fields.Eidikotita.id = eidikotita
        s.Fields.Area = area
        Assert.Equal("", s.Insert())
        Return s.Fields.id
    End Function

    Function AddKinFl(kokikin As String, idSyn As String, day As Date, summary As Decimal) As String
        Dim k As New BOCongress.KinFl()
        k.Fields.KoKiKin.id = kokikin
        ' Every movement uses series "se1", and a test that reads a movement back must set the
        ' same series.
        k.Fields.Seira.id = "se1"
        k.Fields.idSyn.id = idSyn
        k.Fields.RegistryDate = day
        k.Fields.Summary = summary
        Assert.Equal("", k.Insert())
        ' The id returned is the number Insert assigned, not one chosen here.
        Return k.Fields.id
    End Function
End Module
