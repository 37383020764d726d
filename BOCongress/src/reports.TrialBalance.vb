' Produces one balance row per customer for a date range from KinFlQry. The first query sums
' amounts dated before Date_Fst into prypoloipo, and the second sums those inside the range into
' xreosi and pistosi. Both queries group by customer and KoKiKin, and their rows are folded into
' one in-memory row per idSyn. KinFl.GetXreosiPistosi splits each summed amount by its KoKiKin,
' and the finished table is resorted in memory and copied out.
Imports System.Data
Imports alphaFrameWork
Imports System.Data.SqlClient

Partial Public Class reports
    Public Class iso
        Sub New(_Date_Fst As Date, _Date_Lst As Date, _KoKi As String, _Order As String)
            Me.Date_Fst = _Date_Fst
            Me.Date_Lst = _Date_Lst
            Me.KoKi = _KoKi
            Me.Order = _Order
        End Sub
        Public ReportPath As String = "reports\rdlc\isοReport.rdlc"
        Dim Date_Fst As Date
        Dim Date_Lst As Date
        Dim KoKi As String
        Dim Order As String
        Public Function getData() As DataTable
            ' The result table is built by hand with six columns and gets one row per idSyn.
            Dim mydt As New DataTable("mydt")
            Dim Row As DataRow
            Dim sdl As New datalayer
            Dim DateMark As String
            Dim SqlString As String
            Dim dtKiniseis As DataTable
            Dim i As Integer
            Dim KinFl As KinFl
            Dim j As Integer
            Dim cont As Boolean
            With mydt.Columns
                .Add(New DataColumn("idSyn", Type.GetType("System.String")))
                .Add(New DataColumn("DescSyn", Type.GetType("System.String")))
                .Add(New DataColumn("prYpoloipo", Type.GetType("System.Double")))
                .Add(New DataColumn("xreosi", Type.GetType("System.Double")))
                .Add(New DataColumn("pistosi", Type.GetType("System.Double")))
                .Add(New DataColumn("ypoloipo", Type.GetType("System.Double")))
            End With
            ' dateMark from datalayer is placed on both sides of each yyyy-MM-dd date in the SQL.
            DateMark = sdl.dateMark
            Dim KoKiFilter As String = ""

            ' KoKi is a LIKE pattern, so "%" keeps every KoKiKin. The same filter goes into both
            ' queries.
            KoKiFilter &= " And (KoKiKin Like '" & SqlText(KoKi) & "') "


            SqlString = "SELECT IdSyn As IdSyn, SynFl.[Name] As DescSyn, KoKiKin, Sum(Summary) As Summary FROM KinFlQry LEFT JOIN SynFl ON IdSyn = SynFl.id "
            ' Strictly earlier than Date_Fst, while the range query uses >= Date_Fst, so no row is
            ' counted in both queries.
            SqlString &= "Where RegistryDate < " & DateMark & Date_Fst.ToString("yyyy-MM-dd") & DateMark & KoKiFilter & " Group By  IdSyn, SynFl.[Name], KoKiKin "

            dtKiniseis = sdl.ReadDataTable(SqlString, "", "")

            KinFl = New KinFl
            ' A customer can come back once per KoKiKin, so rows are merged by a linear search on
            ' idSyn. The first occurrence creates the row, and later ones add to prypoloipo.
            For i = 0 To dtKiniseis.Rows.Count - 1
                cont = False
                For j = 0 To mydt.Rows.Count - 1
                    If mydt.Rows(j)("idSyn") = dtKiniseis.Rows(i)("idSyn") Then
                        mydt.Rows(j)("xreosi") = 0
                        mydt.Rows(j)("pistosi") = 0
                        With dtKiniseis
                            ' Adds the True share minus the False share of this amount, then
                            ' resets ypoloipo to match.
                            mydt.Rows(j)("prypoloipo") += KinFl.GetXreosiPistosi(.Rows(i)("Summary"), .Rows(i)("KoKiKin"), True) - KinFl.GetXreosiPistosi(.Rows(i)("Summary"), .Rows(i)("KoKiKin"), False)
                        End With
                        mydt.Rows(j)("ypoloipo") = mydt.Rows(j)("prypoloipo")
                        cont = True
                        Exit For
                    End If
                Next j
                If Not cont Then
                    Row = mydt.NewRow
                    With dtKiniseis
                        Row("idSyn") = dtKiniseis.Rows(i)("idSyn")
                        Row("DescSyn") = dtKiniseis.Rows(i)("DescSyn")
                        Row("xreosi") = 0
                        Row("pistosi") = 0
                        Row("prypoloipo") = KinFl.GetXreosiPistosi(.Rows(i)("Summary"), .Rows(i)("KoKiKin"), True) - KinFl.GetXreosiPistosi(.Rows(i)("Summary"), .Rows(i)("KoKiKin"), False)
                        Row("ypoloipo") = Row("prypoloipo")
                    End With
                    mydt.Rows.Add(Row)
                End If
            Next i

            Dim OrderBy As String = ""
            ' A blank Order adds no ORDER BY clause. Order must not be Nothing, since Trim and
            ' Contains are called on it.
            If Order.Trim.Length > 0 Then OrderBy = " Order By " & SqlOrderBy(Order)
            SqlString = "SELECT IdSyn, [Name] As DescSyn, KoKiKin, Sum(Summary) As Summary FROM KinFlQry LEFT JOIN SynFl ON IdSyn = SynFl.id "
            ' Both ends of the range are inclusive.
            SqlString &= "Where RegistryDate >= " & DateMark & Date_Fst.ToString("yyyy-MM-dd") & DateMark & " And RegistryDate <= " & DateMark & Date_Lst.ToString("yyyy-MM-dd") & DateMark & KoKiFilter & " Group By  IdSyn, SynFl.[Name], KoKiKin " & OrderBy
            dtKiniseis = sdl.ReadDataTable(SqlString, "", "")
            For i = 0 To dtKiniseis.Rows.Count - 1
                cont = False
                For j = 0 To mydt.Rows.Count - 1
                    If mydt.Rows(j)("idSyn") = dtKiniseis.Rows(i)("idSyn") Then
                        With dtKiniseis
                            mydt.Rows(j)("xreosi") += KinFl.GetXreosiPistosi(.Rows(i)("Summary"), .Rows(i)("KoKiKin"), True)
                            mydt.Rows(j)("pistosi") += KinFl.GetXreosiPistosi(.Rows(i)("Summary"), .Rows(i)("KoKiKin"), False)
                        End With
                        ' E.g. prypoloipo 100, xreosi 40 and pistosi 15 give 125. The value is
                        ' recomputed after each merged row, so it always reflects every row merged
                        ' so far.
                        mydt.Rows(j)("ypoloipo") = mydt.Rows(j)("xreosi") - mydt.Rows(j)("pistosi") + mydt.Rows(j)("prypoloipo")

                        cont = True
                        Exit For
                    End If
                Next j

                If Not cont Then
                    Row = mydt.NewRow
                    With dtKiniseis
                        Row("idSyn") = dtKiniseis.Rows(i)("idSyn")
                        Row("DescSyn") = dtKiniseis.Rows(i)("DescSyn")
                        ' A customer with movements in the range but none before it starts with
                        ' prypoloipo 0.
                        Row("xreosi") = KinFl.GetXreosiPistosi(.Rows(i)("Summary"), .Rows(i)("KoKiKin"), True)
                        Row("pistosi") = KinFl.GetXreosiPistosi(.Rows(i)("Summary"), .Rows(i)("KoKiKin"), False)
                        Row("ypoloipo") = Row("xreosi") - Row("pistosi")
                        Row("prypoloipo") = 0
                    End With
                    mydt.Rows.Add(Row)
                End If
            Next i

            ' Customers of both queries are put in the chosen order: by name, or else by code.
            mydt.DefaultView.Sort = If(Order.Contains("Name"), "DescSyn", "idSyn")
            ' ToTable copies the rows in the view's sorted order; mydt itself keeps insertion
            ' order.
            Return mydt.DefaultView.ToTable()
        End Function
    End Class

End Class
