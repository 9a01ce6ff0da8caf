''' <summary>
''' Checks the details window Form2, which Form1 opens from a group row's last cell. The tests cover
''' its copy of the group's rows, its statistics, its charts and its slider. They also check that
''' editing a value and pressing Button1 recomputes these, and that Button2 restores them. Every
''' test goes through TestOkna.Start, so groups are hours and the values come from the typed
''' formula.
''' </summary>
Public Class Form2Testy
    Inherits TestOkna

    <Fact>
    Public Sub Szczegoly_PokazujaGrupeIPrzeliczaja()
        Start("Kolumna2 - Kolumna3")
        ' The slider moved after Start does not change the group's rows.
        okno.DoubleTrackBar1.ValueRight = 5
        ' Hour 14 holds 2 and 3, with mean 2.5 and σ 0.5, so mean - 3σ = 2.5 - 1.5 = 1.
        Dim szczegoly As Form2 = OtworzSzczegoly(0)
        Assert.Equal("Szczegóły - ttc_godziny.csv", szczegoly.Text)
        Assert.Equal({"14:30:00", "14:45:00"}, szczegoly.DataGridView1.Rows.Cast(Of DataGridViewRow).Select(Function(w) w.Cells(1).Value).ToArray)
        Assert.Equal({2.5, 2.5, 0.5}, szczegoly.DataGridView2.Rows(0).Cells.Cast(Of DataGridViewCell).Select(Function(k) CDbl(k.Value)).ToArray)
        Assert.Equal({2.0, 3.0}, szczegoly.wykres.Series(2).Points.Select(Function(p) p.YValues(0)).ToArray)
        ' The slider starts on the first density point, at mean - 3σ, which is also the forecast.
        Assert.Equal(1.0, CDbl(szczegoly.Label1.Text), 10)
        Assert.Equal(1.0, szczegoly.wykres.Series(3).Points(0).YValues(0), 10)
        ' The percentage is written with a comma as the decimal sign.
        Assert.Equal("0,44 %", szczegoly.Label3.Text)
        Assert.True(szczegoly.Chart1.Series(7).Points.Count > 50)

        szczegoly.DataGridView1.Rows(0).Cells(2).Value = "7"
        szczegoly.Button1.PerformClick()
        ' Button1 recomputes from the edited rows, (7 + 3) / 2 = 5; Button2 then puts back the
        ' group's original 2 and its mean of 2.5.
        Assert.Equal(5.0, CDbl(szczegoly.DataGridView2.Rows(0).Cells(1).Value))
        szczegoly.Button2.PerformClick()
        Assert.Equal(2.0, CDbl(szczegoly.DataGridView1.Rows(0).Cells(2).Value))
        Assert.Equal(2.5, CDbl(szczegoly.DataGridView2.Rows(0).Cells(1).Value))
    End Sub

    <Fact>
    Public Sub Szczegoly_GrupaZUjemnaLubZerowaSredniaMaGestosc()
        ' In group 10 mean + 3σ is zero (mean -3, σ 1); group 11 is all zeros.
        Start("Kolumna2", {"09:00:00;-2", "09:10:00;-2.5", "09:20:00;-1.5", "10:00:00;-4", "10:10:00;-2", "11:00:00;0", "11:10:00;0"})
        ' Hour 9 (-2, -2.5 and -1.5) has mean -2 and mean + 3σ of about -0.78, yet its curve still
        ' has more than 50 points.
        Dim szczegoly As Form2 = OtworzSzczegoly(0)
        Assert.Equal(-2.0, CDbl(szczegoly.DataGridView2.Rows(0).Cells(1).Value), 10)
        Assert.True(szczegoly.Chart1.Series(7).Points.Count > 50)
        ' Each window is disposed first, because OtworzSzczegoly expects exactly one open Form2.
        szczegoly.Dispose()
        szczegoly = OtworzSzczegoly(1)
        Assert.Equal(-3.0, CDbl(szczegoly.DataGridView2.Rows(0).Cells(1).Value), 10)
        Assert.True(szczegoly.Chart1.Series(7).Points.Count > 50)
        szczegoly.Dispose()
        szczegoly = OtworzSzczegoly(2)
        Assert.Equal(0.0, CDbl(szczegoly.DataGridView2.Rows(0).Cells(1).Value))
        ' The all-zero group has no spread, and its curve is a single point.
        Assert.Equal(1, szczegoly.Chart1.Series(7).Points.Count)
    End Sub

    <Fact>
    Public Sub Szczegoly_SuwakNaKoncuPoZmianieMniejszejGestosci()
        Start("Kolumna2", {"10:00:00;1", "10:10:00;2", "10:20:00;3", "11:00:00;5"})
        Dim szczegoly As Form2 = OtworzSzczegoly(0)
        szczegoly.TrackBar1.Value = szczegoly.TrackBar1.Maximum
        ' Setting Value alone does not raise Scroll, so the handler is invoked directly.
        Wywolaj(szczegoly.TrackBar1, "OnScroll", EventArgs.Empty)
        szczegoly.DataGridView1.Rows(0).Cells(2).Value = "5"
        szczegoly.Button1.PerformClick()
        ' Row 0 changes from 1 to 5, so the group becomes 5, 2 and 3, with mean 10/3.
        Assert.Equal(10.0 / 3, CDbl(szczegoly.DataGridView2.Rows(0).Cells(1).Value), 10)
        Dim ostatni As Integer = szczegoly.Chart1.Series(7).Points.Count - 1
        ' The slider stays on the last index of the new curve, and the marker in series 8 sits at
        ' that point's value.
        Assert.Equal(ostatni, szczegoly.TrackBar1.Value)
        Assert.Equal(szczegoly.Chart1.Series(7).Points(ostatni).YValues(0), szczegoly.Chart1.Series(8).Points(0).YValues(0))
        ' The last point lies within one step (|mean + 3σ|/100) below mean + 3σ = 7,075.
        Assert.InRange(CDbl(szczegoly.Label1.Text), 7.0, 7.075)
    End Sub
End Class
