''' <summary>
''' Shows a list of labelled values in an editable grid, derives summary statistics from them, and
''' plots both the values and a normal density curve built from their mean and standard deviation.
''' The three statistic routines, Form2_Load, reload and reedit, each refill the shared fields
''' srednia, mediana, s2, SKE and Kur, write them into DataGridView2 and DataGridView3, then call
''' tworz_wykres and tworz_wykres2 in that order. The first two read the list given through MyData,
''' while reedit reads the grid cells so that user edits count. tworz_wykres2 fills punktyGestosci
''' with sampled density points, and the trackbar picks one of them as the forecast value shown on
''' both charts.
''' </summary>
Public Class Form2
    ''' <summary>
    ''' Values as handed in through MyData. The form's own code only reads this list, so reload can
    ''' rebuild the grid from it after edits.
    ''' </summary>
    Private wartosciWierszy As List(Of Tuple(Of String, Double))
    ''' <summary>
    ''' Sampled (x, density) pairs from the full ±3σ pass of tworz_wykres2. TrackBar1.Value indexes
    ''' into this list, so it must be rebuilt before the slider's value is read.
    ''' </summary>
    Private punktyGestosci As New List(Of Tuple(Of Double, Double))()
    ''' <summary>
    ''' The getter and setter pass the list by reference, so a caller's later changes to that same
    ''' list show up in the next reload.
    ''' </summary>
    Public Property MyData() As List(Of Tuple(Of String, Double))
        Get
            Return wartosciWierszy
        End Get
        Set(ByVal value As List(Of Tuple(Of String, Double)))
            wartosciWierszy = value
        End Set
    End Property
    ''' <summary>
    ''' Shared results: srednia is the mean, mediana the median, s2 the squared deviations summed
    ''' and divided by n, and SKE and Kur the skewness and kurtosis. TrackBar1_Scroll reuses srednia
    ''' and s2 as last computed.
    ''' </summary>
    Private srednia As Double = 0
    Private mediana As Double = 0
    Private s2 As Double = 0
    Private SKE As Double = 0
    Private Kur As Double = 0
    Private Sub Form2_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim listamediany As New List(Of Double)
        listamediany.Clear()
        ' These are fields that the loops below add onto, so they must start from zero on every
        ' run.
        srednia = 0
        mediana = 0
        s2 = 0
        SKE = 0
        Kur = 0
        ' MyData must be set before the form loads, because wartosciWierszy is read here.
        For x As Integer = 0 To wartosciWierszy.Count - 1
            DataGridView1.Rows.Add()
            ' Column 0 holds the row position, which tworz_wykres uses as the x value. Column 1
            ' holds the label and column 2 the value.
            DataGridView1.Rows(DataGridView1.Rows.Count - 1).Cells(0).Value = x
            DataGridView1.Rows(DataGridView1.Rows.Count - 1).Cells(1).Value = wartosciWierszy(x).Item1
            DataGridView1.Rows(DataGridView1.Rows.Count - 1).Cells(2).Value = wartosciWierszy(x).Item2
            listamediany.Add(wartosciWierszy(x).Item2)
            srednia += wartosciWierszy(x).Item2
        Next
        ' Sorting is only needed for the median; the other statistics do not depend on order.
        listamediany.Sort()
        If listamediany.Count Mod 2 = 0 Then
            ' For an even count, the two middle items are averaged. With sorted 1, 2, 3, 4 the
            ' indices are 2 and 1, so the median is (3 + 2) / 2 = 2.5. For an odd count,
            ' Ceiling(n/2) − 1 is the middle index, so 5 items give Ceiling(2.5) − 1 = 2.
            mediana = (listamediany.Item(CInt(listamediany.Count / 2)) + listamediany.Item(CInt((listamediany.Count / 2) - 1))) / 2
        Else
            mediana = listamediany.Item(CInt(Math.Ceiling((listamediany.Count / 2)) - 1))
        End If
        srednia = srednia / listamediany.Count
        DataGridView2.Rows.Clear()
        DataGridView2.Rows.Add()
        DataGridView2.Rows(0).Cells(0).Value = mediana
        DataGridView2.Rows(0).Cells(1).Value = srednia
        DataGridView3.Rows.Clear()
        DataGridView3.Rows.Add()
        For x As Integer = 0 To listamediany.Count - 1
            s2 += Math.Pow(listamediany.Item(x) - srednia, 2)
            SKE += Math.Pow(listamediany.Item(x) - srednia, 3)
        Next
        ' Dividing by n, not n − 1, gives the population variance. For 1, 2, 3, 4 with mean 2.5,
        ' the squared deviations sum to 5, so s2 = 1.25 and the shown deviation is about 1.118.
        s2 = s2 / listamediany.Count
        For i As Integer = 0 To listamediany.Count - 1
            Kur += Math.Pow(listamediany.Item(i) - srednia, 4)
        Next
        Dim nn As Integer = listamediany.Count()
        ' Kurtosis is n(n+1)/((n−1)(n−2)(n−3)) times the sum of fourth-power deviations over s2²,
        ' minus 3(n−1)²/((n−2)(n−3)). Here the sum is divided by s2² once after the loop; reload
        ' and reedit divide each term instead, which gives the same value.
        Dim czynnikKurtozy As Double = nn * (nn + 1) / (nn - 1) * (1 / (nn - 2)) * (1 / (nn - 3))
        Dim poprawkaKurtozy As Double = (3 * Math.Pow((nn - 1), 2)) / (nn - 2) * (1 / (nn - 3))
        Kur = czynnikKurtozy * (Kur / Math.Pow(s2, 2)) - poprawkaKurtozy
        DataGridView2.Rows(0).Cells(2).Value = Math.Sqrt(s2) 'stdev(OFFSET($B$14;1;MATCH($M$16;$B$14:$B$1020);$K$14))
        ' Skewness is n times the sum of cubed deviations over (n−1)(n−2)·s³, where s is the
        ' square root of s2. A symmetric set such as 1, 2, 3, 4 has a cube sum of 0 and so gives
        ' 0.
        SKE = listamediany.Count * SKE / ((listamediany.Count - 1) * (listamediany.Count - 2) * Math.Pow(Math.Sqrt(s2), 3))
        DataGridView3.Rows(0).Cells(0).Value = SKE
        DataGridView3.Rows(0).Cells(1).Value = Kur
        ' tworz_wykres must come first because it recreates wykres.Series(3), which tworz_wykres2
        ' then styles and fills with the forecast point.
        tworz_wykres()
        tworz_wykres2(srednia, Math.Sqrt(s2))
        ' Form1.FileName is read through the Form1 default instance, and only its file-name part
        ' goes into the title.
        Me.Text = "Szczegóły - " + System.IO.Path.GetFileName(Form1.FileName)
    End Sub
    ''' <summary>
    ''' Rebuilds the grid from wartosciWierszy, the data as first passed in, which discards user
    ''' edits, then recomputes every statistic and both charts.
    ''' </summary>
    Private Sub reload()
        ' The grid must be emptied here because it already holds rows, possibly edited, from
        ' earlier runs.
        DataGridView1.Rows.Clear()
        Dim listamediany As New List(Of Double)
        listamediany.Clear()
        srednia = 0
        mediana = 0
        s2 = 0
        Kur = 0
        SKE = 0
        For x As Integer = 0 To wartosciWierszy.Count - 1
            DataGridView1.Rows.Add()
            DataGridView1.Rows(DataGridView1.Rows.Count - 1).Cells(0).Value = x
            DataGridView1.Rows(DataGridView1.Rows.Count - 1).Cells(1).Value = wartosciWierszy(x).Item1
            DataGridView1.Rows(DataGridView1.Rows.Count - 1).Cells(2).Value = wartosciWierszy(x).Item2
            listamediany.Add(wartosciWierszy(x).Item2)
            srednia += wartosciWierszy(x).Item2
        Next
        listamediany.Sort()
        If listamediany.Count Mod 2 = 0 Then
            mediana = (listamediany.Item(CInt(listamediany.Count / 2)) + listamediany.Item(CInt((listamediany.Count / 2) - 1))) / 2
        Else
            mediana = listamediany.Item(CInt(Math.Ceiling((listamediany.Count / 2)) - 1))
        End If
        srednia = srednia / listamediany.Count
        DataGridView2.Rows.Clear()
        DataGridView2.Rows.Add()
        DataGridView2.Rows(0).Cells(0).Value = mediana
        DataGridView2.Rows(0).Cells(1).Value = srednia

        DataGridView3.Rows.Clear()
        DataGridView3.Rows.Add()
        For x As Integer = 0 To listamediany.Count - 1
            s2 += Math.Pow(listamediany.Item(x) - srednia, 2)
            SKE += Math.Pow(listamediany.Item(x) - srednia, 3)
        Next
        s2 = s2 / listamediany.Count
        For i As Integer = 0 To listamediany.Count - 1
            ' s2 must be final before this loop. Dividing each term by s2² gives the same sum as
            ' Form2_Load's single division after its loop.
            Kur += Math.Pow(listamediany.Item(i) - srednia, 4) / Math.Pow(s2, 2)
        Next
        Dim nn As Integer = listamediany.Count()
        Dim czynnikKurtozy As Double = nn * (nn + 1) / (nn - 1) * (1 / (nn - 2)) * (1 / (nn - 3))
        Dim poprawkaKurtozy As Double = (3 * Math.Pow((nn - 1), 2)) / (nn - 2) * (1 / (nn - 3))
        Kur = czynnikKurtozy * Kur - poprawkaKurtozy
        DataGridView2.Rows(0).Cells(2).Value = Math.Sqrt(s2) 'stdev(OFFSET($B$14;1;MATCH($M$16;$B$14:$B$1020);$K$14))
        SKE = (listamediany.Count * SKE) / ((listamediany.Count - 1) * (listamediany.Count - 2) * Math.Pow(Math.Sqrt(s2), 3))
        DataGridView3.Rows(0).Cells(0).Value = SKE
        DataGridView3.Rows(0).Cells(1).Value = Kur
        tworz_wykres()
        tworz_wykres2(srednia, Math.Sqrt(s2))
    End Sub
    ''' <summary>
    ''' Builds the data chart from the grid rather than from wartosciWierszy, so it shows the grid's
    ''' current order and values. Series 3 is added here but is styled and filled only by
    ''' tworz_wykres2.
    ''' </summary>
    Private Sub tworz_wykres()
        ' Clearing every series first keeps repeated calls from stacking points, including the
        ' single forecast point in series 3.
        wykres.Series.Clear()
        wykres.ChartAreas(0).AxisY.LabelStyle.Format = "N2"
        ' Each integer is taken as the new series' name; the Name assignments below replace those
        ' names for series 0 to 3.
        wykres.Series.Add(0)
        wykres.Series.Add(1)
        wykres.Series.Add(2)
        wykres.Series.Add(3)

        wykres.Series(0).Name = "Średnia"
        wykres.Series(0).Color = Color.Aqua
        wykres.Series(0).BorderWidth = 2
        wykres.Series(0).ChartType = DataVisualization.Charting.SeriesChartType.Line

        wykres.Series(1).Name = "Mediana"
        wykres.Series(1).Color = Color.Green
        wykres.Series(1).BorderWidth = 2
        wykres.Series(1).ChartType = DataVisualization.Charting.SeriesChartType.Line

        wykres.Series(2).Name = "Dane"
        wykres.Series(2).Color = Color.Tomato
        wykres.Series(2).BorderWidth = 2
        wykres.Series(2).ChartType = DataVisualization.Charting.SeriesChartType.Column


        For i = 0 To DataGridView1.Rows.Count - 1
            ' Mean and median are drawn as flat lines across every row position, so each data
            ' column can be compared against them.
            wykres.Series(0).Points.AddXY(DataGridView1.Rows(i).Cells(0).Value, srednia)
        Next
        For i = 0 To DataGridView1.Rows.Count - 1
            wykres.Series(1).Points.AddXY(DataGridView1.Rows(i).Cells(0).Value, mediana)
        Next

        For i = 0 To DataGridView1.Rows.Count - 1
            wykres.Series(2).Points.AddXY(DataGridView1.Rows(i).Cells(0).Value, DataGridView1.Rows(i).Cells(2).Value)
        Next
    End Sub

    ''' <summary>
    ''' Size and location from before the chart was docked to fill the form, restored when it is
    ''' undocked.
    ''' </summary>
    Private rozmiarWykresu As System.Drawing.Size
    Private polozenieWykresu As System.Drawing.Point
    Private Sub wykres_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles wykres.DoubleClick
        ' BringToFront lets the filled chart cover the form's other controls instead of sitting
        ' behind them.
        wykres.BringToFront()
        If wykres.Dock = System.Windows.Forms.DockStyle.Fill Then
            wykres.Dock = System.Windows.Forms.DockStyle.None
            wykres.Anchor = AnchorStyles.Top Or AnchorStyles.Right Or AnchorStyles.Left
            wykres.Size = rozmiarWykresu
            wykres.Location = polozenieWykresu
        Else
            rozmiarWykresu = wykres.Size
            polozenieWykresu = wykres.Location
            wykres.Dock = System.Windows.Forms.DockStyle.Fill
        End If
    End Sub
    ''' <summary>
    ''' Draws the normal density for the given mean and standard deviation as shaded areas plus a
    ''' full curve, rebuilds punktyGestosci, and marks the slider's point on both charts. It writes
    ''' into wykres.Series(3), so tworz_wykres must have run first.
    ''' </summary>
    Private Sub tworz_wykres2(ByVal srednia As Double, ByVal odchsta As Double)
        punktyGestosci.Clear()

        Chart1.Series.Clear()

        Chart1.Series.Add(0)

        Chart1.Series.Add(1)

        Chart1.Series.Add(2)
        Chart1.Series(2).IsVisibleInLegend = False
        Chart1.Series(2).Color = Color.DodgerBlue
        Chart1.Series(2).BorderWidth = 1
        Chart1.Series(2).ChartType = DataVisualization.Charting.SeriesChartType.Area

        Chart1.Series.Add(3)
        Chart1.Series(3).IsVisibleInLegend = False
        Chart1.Series(3).Color = Color.FromArgb(116, 169, 207)
        Chart1.Series(3).BorderWidth = 1
        Chart1.Series(3).ChartType = DataVisualization.Charting.SeriesChartType.Area

        Chart1.Series.Add(4)
        Chart1.Series(4).IsVisibleInLegend = False
        Chart1.Series(4).Color = Color.FromArgb(43, 140, 190)
        Chart1.Series(4).BorderWidth = 1
        Chart1.Series(4).ChartType = DataVisualization.Charting.SeriesChartType.Area

        Chart1.Series.Add(5)
        Chart1.Series(5).IsVisibleInLegend = False
        Chart1.Series(5).Color = Color.FromArgb(4, 90, 141)
        Chart1.Series(5).BorderWidth = 1
        Chart1.Series(5).ChartType = DataVisualization.Charting.SeriesChartType.Area

        Chart1.Series.Add(6)
        Chart1.Series(1).IsVisibleInLegend = False
        Chart1.Series(1).Color = Color.FromArgb(43, 140, 190)
        Chart1.Series(1).BorderWidth = 1
        Chart1.Series(1).ChartType = DataVisualization.Charting.SeriesChartType.Area
        Chart1.Series.Add(7)
        Chart1.Series(0).IsVisibleInLegend = False
        Chart1.Series(0).Color = Color.FromArgb(116, 169, 207)
        Chart1.Series(0).BorderWidth = 1
        Chart1.Series(0).ChartType = DataVisualization.Charting.SeriesChartType.Area

        Chart1.Series(6).IsVisibleInLegend = False
        Chart1.Series(6).Color = Color.Black
        Chart1.Series(6).BorderWidth = 1
        Chart1.Series(6).ChartType = DataVisualization.Charting.SeriesChartType.Area
        Chart1.Series(7).Name = "Gęstość prawdopodobieństwa"
        Chart1.Series(7).Color = Color.Aqua
        Chart1.Series(7).BorderWidth = 1
        Chart1.ChartAreas(0).AxisX.LabelStyle.Format = "N3"
        Chart1.Series(7).ChartType = DataVisualization.Charting.SeriesChartType.Spline
        Chart1.Series.Add(8)
        Chart1.Series(8).Name = ""
        Chart1.Series(8).IsVisibleInLegend = False
        Chart1.Series(8).Color = Color.Red
        Chart1.Series(8).BorderWidth = 1
        Chart1.Series(8).ChartType = DataVisualization.Charting.SeriesChartType.Point


        ' Each band loop samples the normal density over its own range of standard deviations. The
        ' step is |mean + 3σ|/100, so it depends on the mean's size as well as σ. For example,
        ' mean 10 and σ 2 give a step of 0.16, and the full ±3σ range of 12 then holds about 76
        ' points. A zero step would never end the loops: it becomes 6σ/100 then, or 1 when σ is
        ' zero too and the range is a single point.
        Dim krok As Double = Math.Abs(srednia + 3 * odchsta) / 100
        If krok = 0 Then krok = If(odchsta = 0, 1, 6 * odchsta / 100)
        ' Area ranges: series 3 covers −3σ to −2σ, series 4 −2σ to −σ, series 2 −σ to the mean,
        ' series 5 the mean to +σ, series 1 −σ to +2σ, and series 0 −2σ to +3σ. The last two
        ' overlap the others.
        For x As Double = srednia - 1 * odchsta To srednia - 0 * odchsta Step krok
            ' stala is the normal constant σ√(2π) and wynik the exponential term, so wynik / stala
            ' is the density. At x = mean it is 1/(σ√(2π)), about 0.1995 for σ 2.
            Dim stala As Double = odchsta * Math.Sqrt(2 * Math.PI)
            Dim wynik As Double = (Math.Exp(-Math.Pow(x - srednia, 2) / (2 * Math.Pow(odchsta, 2))))
            Chart1.Series(2).Points.AddXY(x, wynik / stala)
        Next
        For x As Double = srednia + 0 * odchsta To srednia + 1 * odchsta Step krok
            Dim stala As Double = odchsta * Math.Sqrt(2 * Math.PI)
            Dim wynik As Double = (Math.Exp(-Math.Pow(x - srednia, 2) / (2 * Math.Pow(odchsta, 2))))
            Chart1.Series(5).Points.AddXY(x, wynik / stala)
        Next


        For x As Double = srednia - 3 * odchsta To srednia - 2 * odchsta Step krok
            Dim stala As Double = odchsta * Math.Sqrt(2 * Math.PI)
            Dim wynik As Double = (Math.Exp(-Math.Pow(x - srednia, 2) / (2 * Math.Pow(odchsta, 2))))
            Chart1.Series(3).Points.AddXY(x, wynik / stala)
        Next
        For x As Double = srednia - 2 * odchsta To srednia - 1 * odchsta Step krok
            Dim stala As Double = odchsta * Math.Sqrt(2 * Math.PI)
            Dim wynik As Double = (Math.Exp(-Math.Pow(x - srednia, 2) / (2 * Math.Pow(odchsta, 2))))
            Chart1.Series(4).Points.AddXY(x, wynik / stala)
        Next
        For x As Double = srednia - 1 * odchsta To srednia + 2 * odchsta Step krok
            Dim stala As Double = odchsta * Math.Sqrt(2 * Math.PI)
            Dim wynik As Double = (Math.Exp(-Math.Pow(x - srednia, 2) / (2 * Math.Pow(odchsta, 2))))
            Chart1.Series(1).Points.AddXY(x, wynik / stala)
        Next
        For x As Double = srednia - 2 * odchsta To srednia + 3 * odchsta Step krok
            Dim stala As Double = odchsta * Math.Sqrt(2 * Math.PI)
            Dim wynik As Double = (Math.Exp(-Math.Pow(x - srednia, 2) / (2 * Math.Pow(odchsta, 2))))
            Chart1.Series(0).Points.AddXY(x, wynik / stala)
        Next
        ' Only this full ±3σ pass fills punktyGestosci, so its size decides how many slider
        ' positions exist.
        For x As Double = srednia - 3 * odchsta To srednia + 3 * odchsta Step krok
            Dim stala As Double = odchsta * Math.Sqrt(2 * Math.PI)
            Dim wynik As Double = (Math.Exp(-Math.Pow(x - srednia, 2) / (2 * Math.Pow(odchsta, 2))))
            Chart1.Series(7).Points.AddXY(x, wynik / stala)
            punktyGestosci.Add(Tuple.Create(x, wynik / stala))
        Next
        ' Maximum is set to the last index first, so the slider stays inside the new list. Mono's
        ' TrackBar keeps a Value above the new Maximum, so that Value is brought down to it.
        TrackBar1.Maximum = punktyGestosci.Count - 1
        If TrackBar1.Value > TrackBar1.Maximum Then TrackBar1.Value = TrackBar1.Maximum
        ' The slider index picks an x from the freshly built list. That x is the forecast value
        ' shown in Label1, as the red marker and as the forecast column.
        Dim wybranaWartosc As Double = punktyGestosci(TrackBar1.Value).Item1
        Chart1.Series(8).Points.AddXY(wybranaWartosc, punktyGestosci(TrackBar1.Value).Item2)
        Label1.Text = wybranaWartosc.ToString
        Dim stalaNormalna As Double = 1 / (Math.Sqrt(2 * Math.PI))
        ' Label3 shows the standard normal density at z = (x − mean)/σ, times 100 and rounded to
        ' two places. At x = mean this is 1/√(2π) ≈ 0.39894, shown as 39.89 %; one σ away it is
        ' exp(−0.5)/√(2π) ≈ 0.24197, shown as 24.2 %.
        Label3.Text = Math.Round((stalaNormalna * Math.Exp((-(Math.Pow(((punktyGestosci(TrackBar1.Value).Item1) - srednia) / odchsta, 2))) / 2)) * 100, 2).ToString + " %"
        wykres.Series(3).Name = "Prognoza"
        wykres.Series(3).Color = Color.Aqua
        wykres.Series(3).BorderWidth = 2
        wykres.Series(3).ChartType = DataVisualization.Charting.SeriesChartType.Column
        ' The forecast column sits at x = row count, one past the last row index, so it follows
        ' the data columns.
        wykres.Series(3).Points.AddXY(DataGridView1.Rows.Count, wybranaWartosc)
    End Sub
    ''' <summary>
    ''' Recursive product of number down to 2, so 4 gives 4·3·2·1 = 24. Any number of 1 or less,
    ''' including negatives, returns 1, and results above 20! exceed the range of Long.
    ''' </summary>
    Function Factorial(ByVal number As Long) As Long
        If number > 1 Then
            Return number * Factorial(number - 1)
        End If
        Return 1
    End Function

    ''' <summary>
    ''' Rebuilding both charts moves the marker: tworz_wykres clears the old forecast column before
    ''' tworz_wykres2 adds the new one. srednia and s2 are unchanged, so krok and the rebuilt
    ''' punktyGestosci have the same length as before, and the slider value stays in range.
    ''' </summary>
    Private Sub TrackBar1_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar1.Scroll
        Dim wybranaWartosc As Double = punktyGestosci(TrackBar1.Value).Item1
        Label1.Text = wybranaWartosc.ToString
        tworz_wykres()
        tworz_wykres2(srednia, Math.Sqrt(s2))
    End Sub
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        reedit()
    End Sub
    ''' <summary>
    ''' Recomputes the statistics from the grid's current cells instead of wartosciWierszy, so
    ''' edited values take effect.
    ''' </summary>
    Private Sub reedit()
        ' blokada is True only while Button2_Click runs reload, so a reedit raised during that
        ' rebuild does nothing.
        If blokada = False Then
            Dim listamediany As New List(Of Double)
            listamediany.Clear()
            srednia = 0
            mediana = 0
            Kur = 0
            SKE = 0
            s2 = 0

            For x As Integer = 0 To DataGridView1.Rows.Count - 1
                ' Renumbering makes column 0 follow the rows' current order, so after a sort the
                ' chart's x positions run 0, 1, 2… in the order shown.
                DataGridView1.Rows(x).Cells(0).Value = x
                ' Cell values are converted implicitly. CellValidating keeps text that is not
                ' numeric out of the value column, as it would throw here.
                listamediany.Add(DataGridView1.Rows(x).Cells(2).Value)
                srednia += DataGridView1.Rows(x).Cells(2).Value
            Next
            listamediany.Sort()
            If listamediany.Count Mod 2 = 0 Then
                mediana = (listamediany.Item(CInt(listamediany.Count / 2)) + listamediany.Item(CInt((listamediany.Count / 2) - 1))) / 2
            Else
                mediana = listamediany.Item(CInt(Math.Ceiling((listamediany.Count / 2)) - 1))
            End If
            srednia = srednia / listamediany.Count
            DataGridView2.Rows.Clear()
            DataGridView2.Rows.Add()
            DataGridView3.Rows.Clear()
            DataGridView3.Rows.Add()
            DataGridView2.Rows(0).Cells(0).Value = mediana
            DataGridView2.Rows(0).Cells(1).Value = srednia
            For x As Integer = 0 To listamediany.Count - 1
                s2 += Math.Pow(listamediany.Item(x) - srednia, 2)
                SKE += Math.Pow(listamediany.Item(x) - srednia, 3)
            Next
            s2 = s2 / listamediany.Count
            For i As Integer = 0 To listamediany.Count - 1
                Kur += Math.Pow(listamediany.Item(i) - srednia, 4) / Math.Pow(s2, 2)
            Next
            Dim nn As Integer = listamediany.Count()
            Dim czynnikKurtozy As Double = nn * (nn + 1) / (nn - 1) * (1 / (nn - 2)) * (1 / (nn - 3))
            Dim poprawkaKurtozy As Double = (3 * Math.Pow((nn - 1), 2)) / (nn - 2) * (1 / (nn - 3))
            Kur = czynnikKurtozy * Kur - poprawkaKurtozy
            DataGridView2.Rows(0).Cells(2).Value = Math.Sqrt(s2) 'stdev(OFFSET($B$14;1;MATCH($M$16;$B$14:$B$1020);$K$14))
            SKE = (listamediany.Count * SKE) / ((listamediany.Count - 1) * (listamediany.Count - 2) * Math.Pow(Math.Sqrt(s2), 3))
            DataGridView3.Rows(0).Cells(0).Value = SKE
            DataGridView3.Rows(0).Cells(1).Value = Kur
            tworz_wykres()
            tworz_wykres2(srednia, Math.Sqrt(s2))
        End If
    End Sub
    Private Sub DataGridView1_RowsRemoved(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowsRemovedEventArgs) Handles DataGridView1.RowsRemoved

    End Sub

    Private Sub DataGridView1_ColumnSortModeChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewColumnEventArgs) Handles DataGridView1.ColumnSortModeChanged
        reedit()
    End Sub

    Private Sub DataGridView1_CellValidating(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellValidatingEventArgs) Handles DataGridView1.CellValidating
        ' Only a number may be left in the value column; Esc brings the old value back.
        If e.ColumnIndex = 2 And IsNumeric(e.FormattedValue) = False Then
            e.Cancel = True
        End If
    End Sub

    Private Sub DataGridView1_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellEndEdit
        ' After each finished cell edit, the statistics and charts are redone from the grid.
        ' CellValidating has already refused a value-column entry that is not numeric.
        reedit()
    End Sub
    ''' <summary>
    ''' Set only around reload in Button2_Click; while it is True, reedit returns without changing
    ''' anything.
    ''' </summary>
    Dim blokada As Boolean = False
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' Restores the data as first passed in. The guard keeps reedit from reading the grid while
        ' reload is clearing and refilling it.
        blokada = True
        reload()
        blokada = False
    End Sub

    Private Sub DataGridView1_ColumnHeaderMouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles DataGridView1.ColumnHeaderMouseClick
        ' A header click can reorder the rows, and reedit then renumbers column 0 and redraws the
        ' charts in the new order.
        reedit()
    End Sub
End Class
