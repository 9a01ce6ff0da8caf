''' <summary>
''' Drives Form1 the way a user would, through the helpers of TestOkna. Data files are written to
''' the temp folder and loaded through the open-file dialog, the checkboxes in Panel1 and Panel2
''' pick the formula and grouping columns, and Button2 runs the grouping. The assertions then read
''' the grids, labels, chart series and other open windows directly. Each test starts from a new
''' default Form1, because the base disposes every other window and drops the default instance
''' afterwards, so no state carries over between tests.
''' </summary>
Public Class Form1Testy
    Inherits TestOkna

    <Fact>
    Public Sub Start_PokazujeOknoZPolamiNaglowkow()
        Assert.Equal("Trading time zones 1.1", okno.Text)
        ' Button1 stays disabled until a file has been loaded.
        Assert.False(okno.Button1.Enabled)
        Assert.Contains("vbTab", okno.ToolTip1.GetToolTip(okno.Label6))
        ' Of the seven chart checkboxes, only the first two start ticked.
        Assert.Equal({True, True, False, False, False, False, False}, okno.listaCheckBoxow.Select(Function(box) box.Checked).ToArray)
        Assert.True(CType(okno.DataGridView2.Controls("CheckBoxNaglowkowWierszy"), CheckBox).Checked)
    End Sub

    <Fact>
    Public Sub DodajDane_WczytujePlikIZerujePrzyKolejnym()
        Wczytaj(Plik("ttc_dane.csv", daneGodzin), ";")
        ' There is one row for each line of daneGodzin, and the 0.5 in row 3 keeps the text it was
        ' written with.
        Assert.Equal(5, okno.DataGridView1.Rows.Count)
        Assert.Equal("0.5", okno.DataGridView1.Rows(3).Cells("Kolumna4").Value)
        Assert.Equal({"Kolumna1", "Kolumna2", "Kolumna3", "Kolumna4"}, okno.Panel1.Controls.Cast(Of CheckBox).Select(Function(box) box.Text).ToArray)
        Assert.Equal(4, okno.Panel2.Controls.Count)
        Assert.True(okno.Button1.Enabled And okno.Button7.Enabled And okno.Button8.Enabled And okno.Button10.Enabled)
        Assert.Equal("Trading time zones 1.1 -ttc_dane.csv", okno.Text)

        ' A formula column is ticked first so that the second load can be seen to clear it:
        ' TextBox2 empties and Panel1 is left with one box.
        Zaznacz(okno.Panel1, "Kolumna2")
        Wczytaj(Plik("ttc_dane2.txt", "10:00:00;1", "11:00:00;2"), ";")
        ' Although Wczytaj typed ';', the second load leaves the separator box empty and shows
        ' each line whole in a single column.
        Assert.Equal("", okno.TextBox1.Text)
        Assert.Equal("", okno.TextBox2.Text)
        Assert.Equal(1, okno.Panel1.Controls.Count)
        Assert.Equal("10:00:00;1", okno.DataGridView1.Rows(0).Cells(0).Value)
        Assert.Equal("Trading time zones 1.1 -ttc_dane2.txt", okno.Text)
    End Sub

    <Fact>
    Public Sub Odswiez_DzieliTabulatorem()
        ' An empty separator loads each line as one column; the tab split only comes from Button1.
        Wczytaj(Plik("ttc_tab.txt", "14:30:00" & vbTab & "1" & vbTab & "2", "15:30:00" & vbTab & "3" & vbTab & "4"), "")
        Assert.Equal(1, okno.DataGridView1.Columns.Count)
        ' The word vbtab, written here in lower case, stands for a tab, as the tooltip checked in
        ' the first test mentions.
        okno.TextBox1.Text = "vbtab"
        okno.Button1.PerformClick()
        Assert.Equal({"Kolumna1", "Kolumna2", "Kolumna3"}, okno.DataGridView1.Columns.Cast(Of DataGridViewColumn).Select(Function(k) k.Name).ToArray)
        Assert.Equal("4", okno.DataGridView1.Rows(1).Cells(2).Value)
        Assert.Equal(3, okno.Panel2.Controls.Count)
    End Sub

    <Fact>
    Public Sub KolumnaOdcietych_WycinekGrupujeStart()
        Wczytaj(Plik("ttc_dane.csv", daneGodzin), ";")
        Zaznacz(okno.Panel2, "Kolumna1")
        Assert.True(okno.Button2.Enabled)
        ' Once a column groups, it is disabled in the formula panel, and the other grouping boxes
        ' are disabled too.
        Assert.False(Pole(okno.Panel1, "Kolumna1").Enabled)
        Assert.False(Pole(okno.Panel2, "Kolumna2").Enabled)
        Assert.Equal("14:30:00", okno.Label4.Text)
        okno.DoubleTrackBar1.ValueLeft = 3
        okno.DoubleTrackBar1.ValueRight = 5
        ' The slider cuts characters from ValueLeft up to, but not including, ValueRight out of
        ' "14:30:00": 3..5 gives "30", and later 0..2 gives the hour "14".
        Assert.Equal("30", okno.Label4.Text)
        okno.DoubleTrackBar1.ValueLeft = 6
        Assert.Equal(5, okno.DoubleTrackBar1.ValueLeft)
        okno.DoubleTrackBar1.ValueLeft = 0
        okno.DoubleTrackBar1.ValueRight = 2
        Assert.Equal("14", okno.Label4.Text)

        okno.TextBox2.Text = "Kolumna2"
        okno.Button2.PerformClick()
        ' Grouping on characters 0..2 gives one row for each of the hours 14, 15 and 16.
        Assert.Equal({"14", "15", "16"}, okno.DataGridView2.Rows.Cast(Of DataGridViewRow).Select(Function(w) w.Cells(0).Value).ToArray)

        Zaznacz(okno.Panel2, "Kolumna1", False)
        Assert.False(okno.Button2.Enabled)
        Assert.True(Pole(okno.Panel1, "Kolumna1").Enabled)
        Assert.True(Pole(okno.Panel2, "Kolumna2").Enabled)
    End Sub

    <Fact>
    Public Sub KolumnaRzednych_BudujeWzor()
        Wczytaj(Plik("ttc_dane.csv", daneGodzin), ";")
        Zaznacz(okno.Panel1, "Kolumna2")
        Zaznacz(okno.Panel1, "Kolumna3")
        ' Each ticked column is appended with " - " before it.
        Assert.Equal("Kolumna2 - Kolumna3", okno.TextBox2.Text.Trim)
        okno.TextBox2.Text = okno.TextBox2.Text.Replace("-", "*")
        Zaznacz(okno.Panel1, "Kolumna4")
        Assert.Equal("Kolumna2 * Kolumna3 - Kolumna4", okno.TextBox2.Text.Trim)
        Zaznacz(okno.Panel1, "Kolumna3", False)
        ' Unticking a column removes its name along with the operator before it (here "*"); the
        ' first name, unticked below, goes with the operator after it.
        Assert.Equal("Kolumna2 - Kolumna4", okno.TextBox2.Text.Trim)
        Zaznacz(okno.Panel1, "Kolumna2", False)
        Assert.Equal("Kolumna4", okno.TextBox2.Text.Trim)
    End Sub

    <Fact>
    Public Sub Start_LiczyStatystykiGrupIWykres()
        ' Kolumna2 - Kolumna3 gives 2, 3, -4, 2 and -1, so hour 14 holds 2 and 3, hour 15 holds -4
        ' and 2, and hour 16 holds -1.
        Start("Kolumna2 - Kolumna3")
        Assert.Equal(3, okno.DataGridView2.Rows.Count)
        Dim czternasta As DataGridViewRow = okno.DataGridView2.Rows(0)
        ' For hour 14 the cells read: mean 2.5, two positive and no negative values, 2.5 again,
        ' 0.25 = (0.5² + 0.5²) / 2, 0.5 twice, then max 3 and min 2. Hour 15 gives 9 = (3² + 3²) /
        ' 2 around its mean of -1.
        Assert.Equal({"14", 2.5, 2, 0, 2.5, 0.25, 0.5, 0.5, 3.0, 2.0, "Szczegóły"}, czternasta.Cells.Cast(Of DataGridViewCell).Select(Function(k) k.Value).ToArray)
        Assert.Equal(Drawing.Color.YellowGreen, czternasta.Cells(2).Style.BackColor)
        Dim pietnasta As DataGridViewRow = okno.DataGridView2.Rows(1)
        Assert.Equal({"15", -1.0, 1, 1, -1.0, 9.0, 3.0, 3.0, 2.0, -4.0, "Szczegóły"}, pietnasta.Cells.Cast(Of DataGridViewCell).Select(Function(k) k.Value).ToArray)
        Assert.Equal(Drawing.Color.Tomato, pietnasta.Cells(3).Style.BackColor)
        ' Series 6 and 7 both plot the group means 2.5, -1 and -1, with one point per hour.
        Assert.Equal({2.5, -1.0, -1.0}, okno.wykres.Series(6).Points.Select(Function(p) p.YValues(0)).ToArray)
        Assert.Equal({2.5, -1.0, -1.0}, okno.wykres.Series(7).Points.Select(Function(p) p.YValues(0)).ToArray)
    End Sub

    <Theory>
    <InlineData("Kolumna2 - Kolumna3 + Kolumna4", 3.0, 2.5)>
    <InlineData("Kolumna2 - (Kolumna3) + Kolumna4", 3.0, 2.5)>
    <InlineData("(Kolumna2 - Kolumna3) / Kolumna4", 2.0, 4.0)>
    <InlineData("Kolumna2 * Kolumna3 / Kolumna4 - Kolumna4", 14.0, 5.5)>
    Public Sub Start_LiczyWzorWedlugKolejnosciDzialan(ByVal wzor As String, ByVal pierwszy As Double, ByVal czwarty As Double)
        ' The first digit of each hour is swapped for the row number, so every row is its own group.
        Start(wzor, daneGodzin.Select(Function(w, i) i & w.Substring(1)).ToArray)
        ' The groups become 04, 14, 25, 35 and 46. Row 0 is 5;3;1 and row 3 is 3;1;0.5, so 5*3/1 -
        ' 1 = 14 and 3*1/0.5 - 0.5 = 5.5 hold only if * and / bind before -, and (5-3)/1 = 2 and
        ' (3-1)/0.5 = 4 show that brackets are honoured.
        Assert.Equal(pierwszy, CDbl(okno.DataGridView2.Rows(0).Cells(1).Value), 10)
        Assert.Equal(czwarty, CDbl(okno.DataGridView2.Rows(3).Cells(1).Value), 10)
    End Sub

    <Fact>
    Public Sub Wykres_SeriePrzelaczaneIPrzerysowywane()
        Start("Kolumna2 - Kolumna3")
        Assert.Equal(3, okno.wykres.Series(0).Points.Count)
        okno.listaCheckBoxow(0).Checked = False
        okno.listaCheckBoxow(2).Checked = True
        ' After these two toggles, series 6 is empty and series 3 plots the grid's sixth column:
        ' 0.25, 9 and 0, the last from the single-value hour 16.
        Assert.Equal(0, okno.wykres.Series(6).Points.Count)
        Assert.Equal({0.25, 9.0, 0.0}, okno.wykres.Series(3).Points.Select(Function(p) p.YValues(0)).ToArray)
        CType(okno.DataGridView2.Controls("CheckBoxNaglowkowWierszy"), CheckBox).Checked = False
        Assert.Equal(0, okno.wykres.Series(0).Points.Count)

        okno.DataGridView2.Rows.RemoveAt(1)
        ' Deleting hour 15's row redraws the chart from the rows left, which drops its 9.
        Assert.Equal({0.25, 0.0}, okno.wykres.Series(3).Points.Select(Function(p) p.YValues(0)).ToArray)

        Dim granice As Drawing.Rectangle = okno.wykres.Bounds
        ' A double click widens the chart to the form's client width, and a second one restores
        ' its earlier bounds.
        Wywolaj(okno.wykres, "OnDoubleClick", EventArgs.Empty)
        Assert.Equal(okno.ClientSize.Width, okno.wykres.Width)
        Wywolaj(okno.wykres, "OnDoubleClick", EventArgs.Empty)
        Assert.Equal(granice, okno.wykres.Bounds)
    End Sub

    <Theory>
    <InlineData("Button7", 3.0, 14.0)>
    <InlineData("Button8", 1.0, 0.5)>
    <InlineData("Button10", 0.460561, 0.232586)>
    Public Sub Przeksztalcenia_LiczaWzgledemPoprzedniegoWiersza(ByVal przycisk As String, ByVal pierwszy As Double, ByVal drugi As Double)
        ' Kolumna2 holds 1, 2, 6 and 24. Each click drops the first row and rebuilds every ticked
        ' value from itself and the row before it.
        Wczytaj(Plik("ttc_ceny.csv", "1;1;7", "2;2;7", "3;6;7", "4;24;7"), ";")
        Zaznacz(okno.Panel1, "Kolumna2")
        Dim przyciskPrzeksztalcenia As Button = CType(okno.Controls(przycisk), Button)
        przyciskPrzeksztalcenia.PerformClick()
        ' Button7 gives differences, 1, 4, 18 and then 3, 14. Button8 gives x/prev - 1, that is 1,
        ' 2, 3 and then 1, 0.5. Button10 gives ln(x/prev), ln 2, ln 3, ln 4, and then ln(ln 3 / ln
        ' 2) = 0.460561 and ln(ln 4 / ln 3) = 0.232586.
        przyciskPrzeksztalcenia.PerformClick()
        Assert.Equal(2, okno.DataGridView1.Rows.Count)
        Assert.Equal("3", okno.DataGridView1.Rows(0).Cells(0).Value)
        Assert.Equal(pierwszy, CDbl(okno.DataGridView1.Rows(0).Cells(1).Value), 5)
        Assert.Equal(drugi, CDbl(okno.DataGridView1.Rows(1).Cells(1).Value), 5)
        ' The unticked column is only shortened, so it keeps its 7.
        Assert.Equal("7", okno.DataGridView1.Rows(1).Cells(2).Value)
    End Sub

    <Fact>
    Public Sub Informacje_OtwieraOknoPonownie()
        okno.InformacjeOAplikacjiToolStripMenuItem.PerformClick()
        Dim info As Info = Application.OpenForms.OfType(Of Info).Single()
        Assert.Equal("Trading time zones 1.1", info.Label1.Text)
        info.Button1.PerformClick()
        ' DoEvents lets the closed Info finish closing before the menu is used again, and Single
        ' then checks that exactly one Info is open.
        Application.DoEvents()
        okno.InformacjeOAplikacjiToolStripMenuItem.PerformClick()
        Assert.True(Application.OpenForms.OfType(Of Info).Single().Visible)
    End Sub
End Class
