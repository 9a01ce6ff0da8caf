' Loads a delimited text file into one DataTable and lets the user build an arithmetic formula
' over its columns in TextBox2. The user also picks one grouping column and a character range of
' it. Button2_Click then evaluates the formula for every row, summarizes the results per group in
' DataGridView2 and draws them on the chart wykres through tworz_wykres. The expected order is:
' load the file, check formula columns in Panel1 and one grouping column in Panel2, set
' DoubleTrackBar1, then run Button2_Click. All handlers share ds.Tables(0) as the current table,
' plus the selection lists and the result stores wartosciGrup and wartosciWierszy, which the
' details window reads.
Imports System.Text.RegularExpressions


Public Class Form1
    ''' <summary>
    ''' Path from the last accepted file dialog. Button1_Click re-reads this same file, and the
    ''' first load sets it in the same step that enables Button1.
    ''' </summary>
    Public FileName As String
    Dim ds As New DataSet
    ''' <summary>
    ''' False until the first successful load. It selects between the first-load path, which enables
    ''' the buttons, and the reload path, which resets everything first.
    ''' </summary>
    Dim wczytanoPlik As Boolean = False
    ''' <summary>
    ''' Panel1 boxes in the order they were checked, each with a column name as Text. Entries i and
    ''' i+1 are joined by listawdzialan(i), and Button7, Button8 and Button10 transform exactly
    ''' these columns.
    ''' </summary>
    Dim listawybranychcheckboxow As New List(Of CheckBox)
    ''' <summary>
    ''' Operators between consecutive entries of listawybranychcheckboxow, so it normally holds one
    ''' item fewer than that list.
    ''' </summary>
    Dim listawdzialan As New List(Of String)
    ''' <summary>
    ''' One Panel1 formula box per table column, in column order, with the column name as Text.
    ''' listaCheckOdcietych holds the Panel2 grouping boxes the same way, so the two lists pair up
    ''' by name.
    ''' </summary>
    Dim listaCheckRzednych As New List(Of CheckBox)
    Dim listaCheckOdcietych As New List(Of CheckBox)
    ''' <summary>
    ''' Maps a group key (the slice of the grouping column's text) to the formula results of the
    ''' rows with that key. Button2_Click fills it and turns each key into one DataGridView2 row.
    ''' </summary>
    Dim wartosciGrup As New Dictionary(Of String, List(Of Double))
    ''' <summary>
    ''' One entry per evaluated row, in row order: the grouping column's full text and the formula
    ''' result.
    ''' </summary>
    Dim wartosciWierszy As New List(Of Tuple(Of String, Double))
    ''' <summary>
    ''' Sits in DataGridView2's row-header corner, starts checked, and switches the "przewaga"
    ''' series of the chart on and off.
    ''' </summary>
    Dim CheckBoxNaglowkowWierszy As New CheckBox
    ''' <summary>
    ''' Header checkboxes of DataGridView2, one for each column except 0, 2, 3 and the last, in
    ''' column order. tworz_wykres reads them by index: 0 mean, 1 median, 2 variance, 3 standard
    ''' deviation, 4 mean absolute deviation, 5 highest, 6 lowest.
    ''' </summary>
    Public listaCheckBoxow As New List(Of CheckBox)
    ''' <summary>
    ''' True while the reload path rebuilds panels and tables; DataGridView2_CellPainting skips all
    ''' header-checkbox placement while it is set.
    ''' </summary>
    Dim paintingcontrol As Boolean = False
    ''' <summary>
    ''' First-row text of the grouping column. DoubleTrackBar1_ValueChanged shows its current slice
    ''' in Label4.
    ''' </summary>
    Dim tekstPodzielny As String = ""
    ''' <summary>
    ''' Start and length of the slice that the last Start grouped by; the details window re-slices
    ''' wartosciWierszy with them.
    ''' </summary>
    Dim poczatekWycinka As Integer
    Dim dlugoscWycinka As Integer
    ''' <summary>
    ''' Supplies the random integers that sprawdzaczPoprawnosci puts in place of column names for
    ''' its trials.
    ''' </summary>
    Dim ran As New Random
    ''' <summary>
    ''' Opens a file dialog and loads the chosen file into ds and DataGridView1. The reload branch
    ''' empties TextBox1 before reading, so it passes an empty separator and each line arrives as a
    ''' single cell. A later Button1_Click re-splits the file with whatever separator is typed after
    ''' that.
    ''' </summary>
    Private Sub DaneToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DaneToolStripMenuItem.Click
        TextBox2.Text = ""

        OpenFileDialog1.Filter = "csv, txt files|*.csv;*.txt|All files (*.*)|*.*"
        OpenFileDialog1.Title = "Wybierz źródło danych."
        OpenFileDialog1.FileName = ""
        ' Any exception while loading is shown in a message. On a reload, the old table and
        ' selections are already gone by then.
        Try
            With OpenFileDialog1
                If .ShowDialog = Windows.Forms.DialogResult.OK Then
                    FileName = .FileName

                    ' The first load only adds the table and enables "Odśwież" and the transform
                    ' buttons. Later loads reset every selection, panel, result and table first, so
                    ' ds.Tables(0) is always the current file.
                    If wczytanoPlik = False Then

                        ' "VBTAB" is matched after ToUpper, so "vbtab" also selects a tab. Any
                        ' other text, including several characters, is used as the separator
                        ' exactly as typed.
                        Dim dt As DataTable = TworzTabele(FileName, If(TextBox1.Text.ToUpper = "VBTAB", vbTab, TextBox1.Text))

                        ds.Tables.Add(dt)
                        DataGridView1.DataSource = dt
                        wczytanoPlik = True
                        Button1.Enabled = True
                        Button7.Enabled = True
                        Button8.Enabled = True
                        Button10.Enabled = True
                        Me.Text = "Trading time zones 1.1 -" & System.IO.Path.GetFileName(.FileName)
                    Else
                        paintingcontrol = True
                        TextBox1.Text = ""

                        listawybranychcheckboxow.Clear()
                        Panel1.Controls.Clear()
                        Panel2.Controls.Clear()

                        listawdzialan.Clear()

                        listaCheckRzednych.Clear()
                        listaCheckOdcietych.Clear()

                        wartosciWierszy.Clear()
                        wartosciGrup.Clear()
                        TextBox2.Text = ""
                        ' Removing the old table makes the new one Tables(0), the index that every
                        ' other handler reads.
                        ds.Tables.Clear()
                        DataGridView1.DataSource = Nothing
                        Dim dt As DataTable = TworzTabele(FileName, TextBox1.Text)

                        ds.Tables.Add(dt)
                        DataGridView1.DataSource = dt
                        paintingcontrol = False
                        Me.Text = "Trading time zones 1.1 -" & System.IO.Path.GetFileName(.FileName)
                    End If
                End If
            End With
        Catch ex As Exception
            MsgBox("Nie udało się wczytać danych." & vbCrLf & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Re-reads FileName with the separator now in TextBox1, after dropping the formula and
    ''' grouping selections, both panels and the table. TextBox2 and the results of an earlier
    ''' Button2_Click are left as they are.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Panel2.Controls.Clear()
        listaCheckOdcietych.Clear()
        listaCheckRzednych.Clear()
        listawybranychcheckboxow.Clear()
        listawdzialan.Clear()
        Panel1.Controls.Clear()
        ds.Clear()
        ds.Tables.Clear()
        DataGridView1.DataSource = Nothing
        Dim dt As DataTable
        If TextBox1.Text.ToUpper = "VBTAB" Then
            dt = TworzTabele(FileName, vbTab)
        Else
            dt = TworzTabele(FileName, TextBox1.Text)
        End If

        ds.Tables.Add(dt)
        DataGridView1.DataSource = dt
    End Sub

    ''' <summary>
    ''' Creates the DataGridView2 header checkboxes once. CheckBoxNaglowkowWierszy is centred in a
    ''' row-header width: a width of 41 gives (41 - 18) / 2 = 11.5, which the Integer conversion
    ''' rounds to 12. Each column box is placed 20 pixels in from the right edge of its header.
    ''' DataGridView2_CellPainting moves these boxes again later.
    ''' </summary>
    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ToolTip1.SetToolTip(Label6, "Inne separatory:" & vbCrLf & "Tabulator - vbTab")
        CheckBoxNaglowkowWierszy.Name = "CheckBoxNaglowkowWierszy"
        CheckBoxNaglowkowWierszy.Size = New Size(18, 18)
        CheckBoxNaglowkowWierszy.Checked = True
        CheckBoxNaglowkowWierszy.CheckAlign = ContentAlignment.MiddleCenter
        CheckBoxNaglowkowWierszy.BackColor = Color.Transparent
        CheckBoxNaglowkowWierszy.Location = New Point(((DataGridView1.RowHeadersWidth - 18) / 2), 3)
        DataGridView2.Controls.Add(CheckBoxNaglowkowWierszy)
        AddHandler CheckBoxNaglowkowWierszy.CheckedChanged, AddressOf CheckBoxCheckChange
        ' This j filter must match the one in DataGridView2_CellPainting, which walks
        ' listaCheckBoxow with a running counter in the same column order.
        For j As Integer = 0 To DataGridView2.ColumnCount - 2
            If j <> 2 And j <> 3 And j <> 0 Then
                Dim rec As Rectangle = DataGridView2.GetCellDisplayRectangle(j, -1, True)
                rec.Y = 3
                rec.X = rec.Location.X + rec.Width - 20
                Dim check As New CheckBox
                check.BackColor = Color.White
                check.Name = DataGridView2.Columns(j).Name
                check.CheckAlign = ContentAlignment.MiddleCenter
                check.Size = New Size(18, 18)
                ' Only boxes for columns before ColumnCount - 6 start checked. With the eleven
                ' columns 0 to 10 that Button2_Click fills, those are columns 1 and 4, so the mean
                ' and median series are drawn by default.
                If j < DataGridView2.ColumnCount - 6 Then
                    check.Checked = True
                Else
                    check.Checked = False
                End If

                ' A header whose displayed rectangle is narrower than its column is partly
                ' scrolled out of view, so its box starts hidden.
                If rec.Width = DataGridView2.Columns(j).Width Then
                    check.Location = rec.Location
                Else
                    check.Visible = False
                End If

                DataGridView2.Controls.Add(check)
                AddHandler check.CheckedChanged, AddressOf CheckBoxCheckChange
                listaCheckBoxow.Add(check)
            End If
        Next
    End Sub

    ''' <summary>
    ''' Rebuilds the table from the cell values DataGridView1 shows now, passing them through
    ''' TworzTabele2 as rows of text. Columns are therefore renamed by position and get new boxes.
    ''' </summary>
    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim temp As New List(Of List(Of String))
        For x As Integer = 0 To DataGridView1.RowCount - 1
            Dim temp2 As New List(Of String)
            For y As Integer = 0 To DataGridView1.ColumnCount - 1
                temp2.Add(DataGridView1.Rows(x).Cells(y).Value)
            Next
            temp.Add(temp2)
        Next
        Panel1.Controls.Clear()
        ds.Clear()
        ds.Tables.Clear()
        DataGridView1.DataSource = Nothing
        Dim dt As DataTable = TworzTabele2(temp)

        ds.Tables.Add(dt)
        DataGridView1.DataSource = dt
    End Sub

    ''' <summary>
    ''' Reads the text file line by line and splits each line on the separator. An empty
    ''' separator leaves every line whole.
    ''' </summary>
    Private Function TworzTabele(ByVal sciezka As String, ByVal separator As String) As DataTable
        Dim wiersze As New List(Of List(Of String))
        ' ReadAllLines loads the whole file at once. A blank line becomes a row with one empty
        ' cell.
        For Each linia As String In System.IO.File.ReadAllLines(sciezka)
            If separator = "" Then
                wiersze.Add(New List(Of String)(New String() {linia}))
            Else
                ' StringSplitOptions.None keeps empty fields, so with separator ";" the line
                ' "a;;b" gives three cells, the middle one empty. The separator may be several
                ' characters long.
                wiersze.Add(New List(Of String)(linia.Split(New String() {separator}, StringSplitOptions.None)))
            End If
        Next
        Return TworzTabele2(wiersze)
    End Function

    ''' <summary>
    ''' Builds the table from rows of text. Columns are named Kolumna1, Kolumna2, ... by position,
    ''' and cells stay text. Rows are only added, never accepted, so a deleted row leaves the table
    ''' at once. Each column gets a formula box in Panel1 and a grouping box in Panel2.
    ''' </summary>
    Private Function TworzTabele2(ByVal wiersze As List(Of List(Of String))) As DataTable
        Dim dt As New DataTable
        For Each wiersz As List(Of String) In wiersze
            ' A row with more fields than seen so far adds columns, and a shorter row leaves its
            ' missing cells as DBNull. If the first line has 2 fields and the second has 3,
            ' Kolumna3 appears with the second row and the first row's Kolumna3 is DBNull.
            Do While dt.Columns.Count < wiersz.Count
                dt.Columns.Add("Kolumna" & (dt.Columns.Count + 1).ToString, GetType(String))
            Loop
            dt.Rows.Add(wiersz.ToArray)
        Next
        For i As Integer = 0 To dt.Columns.Count - 1
            Dim check As New CheckBox
            check.Text = dt.Columns(i).ColumnName
            ' Boxes stack 25 pixels apart in column order, and listaCheckRzednych and
            ' listaCheckOdcietych receive them in that same order.
            check.Location = New Point(5, 5 + i * 25)
            AddHandler check.CheckedChanged, AddressOf clickcheckRzednych
            Panel1.Controls.Add(check)
            listaCheckRzednych.Add(check)

            Dim check2 As New CheckBox
            check2.Text = dt.Columns(i).ColumnName
            check2.Location = New Point(5, 5 + i * 25)
            AddHandler check2.CheckedChanged, AddressOf clickcheckOdcietych
            Panel2.Controls.Add(check2)
            listaCheckOdcietych.Add(check2)
        Next
        Return dt
    End Function

    ''' <summary>
    ''' Handles a grouping box in Panel2. Checking one disables every other grouping box, so only
    ''' one can be checked. It also unchecks and disables the formula box of the same column, which
    ''' removes that column from the formula through clickcheckRzednych, and it sizes
    ''' DoubleTrackBar1 to the first row's text. Unchecking re-enables all grouping boxes and that
    ''' column's formula box.
    ''' </summary>
    Private Sub clickcheckOdcietych(ByVal sender As Object, ByVal e As System.EventArgs)
        If CType(sender, CheckBox).Checked = True Then
            Button2.Enabled = True
            For j As Integer = 0 To listaCheckOdcietych.Count - 1
                If listaCheckOdcietych(j).Checked <> True Then
                    listaCheckOdcietych(j).Enabled = False
                End If
            Next
            For j As Integer = 0 To listaCheckRzednych.Count - 1
                If listaCheckRzednych(j).Text = CType(sender, CheckBox).Text Then
                    listaCheckRzednych(j).Checked = False
                    listaCheckRzednych(j).Enabled = False
                End If
            Next
            ' Needs at least one data row. With first-row text "AB1234" the slider runs from 0 to
            ' 6 and starts on the full text, so the group key is initially the whole value.
            DoubleTrackBar1.Maximum = DataGridView1.Rows(0).Cells(CType(sender, CheckBox).Text).Value.ToString.Length
            DoubleTrackBar1.ValueLeft = 0
            DoubleTrackBar1.ValueRight = DoubleTrackBar1.Maximum
            DoubleTrackBar1.Enabled = True
            Label4.Text = DataGridView1.Rows(0).Cells(CType(sender, CheckBox).Text).Value.ToString
            tekstPodzielny = DataGridView1.Rows(0).Cells(CType(sender, CheckBox).Text).Value.ToString
        Else
            Button2.Enabled = False
            DoubleTrackBar1.Enabled = False
            For j As Integer = 0 To listaCheckOdcietych.Count - 1
                listaCheckOdcietych(j).Enabled = True
            Next
            For j As Integer = 0 To listaCheckRzednych.Count - 1
                If listaCheckRzednych(j).Text = CType(sender, CheckBox).Text Then
                    listaCheckRzednych(j).Enabled = True
                End If
            Next

        End If
    End Sub

    ''' <summary>
    ''' Keeps listawybranychcheckboxow, listawdzialan and TextBox2 in step when a formula box
    ''' changes. With two or more columns already picked, it first reads the operators back from
    ''' TextBox2 so that operators the user typed over survive, then rewrites the text. A checked
    ''' box is then appended with a "-" join. An unchecked box is removed together with the join
    ''' before it, or the join after it if it is the first column.
    ''' </summary>
    Private Sub clickcheckRzednych(ByVal sender As Object, ByVal e As System.EventArgs)
        If listawybranychcheckboxow.Count > 1 Then
            listawdzialan.Clear()
            Dim tekst As String = TextBox2.Text
            Dim wzorzec As String = "[-+*/]"
            ' Every "+", "-", "*" and "/" in TextBox2 is taken, in order, as one join between
            ' consecutive columns.
            For Each elm As Match In Regex.Matches(tekst, wzorzec)
                listawdzialan.Add(elm.Groups(0).Value)
            Next

            TextBox2.Text = ""
            For lus = 0 To listawybranychcheckboxow.Count - 2
                TextBox2.Text &= " "
            Next
            TextBox2.Text &= listawybranychcheckboxow(0).Text & " " & listawdzialan(0) & " " & listawybranychcheckboxow(1).Text & " "
            For i = 1 To listawdzialan.Count - 1
                TextBox2.Text &= listawdzialan(i) & " " & listawybranychcheckboxow(i + 1).Text & " "
            Next
        End If
        ' Example: checking Kolumna1, Kolumna2 and Kolumna3 gives "Kolumna1 - Kolumna2 - Kolumna3
        ' ". The user then types "+" and "*" over the two minus signs and unchecks Kolumna2. The
        ' read-back gives joins [+, *], removing the second column drops the "+" before it, and
        ' the text becomes " Kolumna1 * Kolumna3 ".
        If CType(sender, CheckBox).Checked Then
            If listawybranychcheckboxow.Count = 0 Then
                listawybranychcheckboxow.Add(CType(sender, CheckBox))
                TextBox2.Text = CType(sender, CheckBox).Text & " "
            Else
                listawybranychcheckboxow.Add(CType(sender, CheckBox))
                listawdzialan.Add("-")
                TextBox2.Text &= "- " & CType(sender, CheckBox).Text & " "
            End If

        Else
            Dim x As String() = TextBox2.Text.Split(" ")

            ' The branches below space the rebuilt text differently. This does not matter because
            ' Button2_Click and sprawdzaczPoprawnosci strip every space before parsing, so only
            ' the order of names and operators counts.
            If listawybranychcheckboxow.Count > 1 Then
                If listawybranychcheckboxow.IndexOf(CType(sender, CheckBox)) = 0 Then
                    listawdzialan.RemoveAt(0)
                    listawybranychcheckboxow.RemoveAt(0)
                    If listawdzialan.Count > 0 Then
                        TextBox2.Text = listawybranychcheckboxow(0).Text
                        For i = 1 To listawybranychcheckboxow.Count - 1
                            TextBox2.Text &= listawdzialan(i - 1) & " " & listawybranychcheckboxow(i).Text & " "
                        Next
                    Else
                        TextBox2.Text = " " & listawybranychcheckboxow(0).Text & " "
                    End If

                Else
                    Dim indeks As Integer = listawybranychcheckboxow.IndexOf(CType(sender, CheckBox))
                    listawdzialan.RemoveAt(indeks - 1)
                    listawybranychcheckboxow.RemoveAt(indeks)
                    If listawdzialan.Count > 0 Then
                        Dim z As String = " " & listawybranychcheckboxow(0).Text & " "
                        For i = 1 To listawybranychcheckboxow.Count - 1
                            z &= listawdzialan(i - 1) & " " & listawybranychcheckboxow(i).Text & " "
                        Next
                        TextBox2.Text = z
                    Else
                        TextBox2.Text = " " & listawybranychcheckboxow(0).Text & " "
                    End If

                End If
            Else
                ' The last remaining column is being unchecked, so the formula text is emptied.
                listawybranychcheckboxow.RemoveAt(0)
                TextBox2.Text = ""
            End If
        End If
    End Sub

    ''' <summary>
    ''' Evaluates the formula in TextBox2 for every row of DataGridView1 and groups the results by a
    ''' slice of the grouping column's text. Parentheses split the formula into groups. Each group
    ''' is reduced from its own operands, and the group values are then combined by the operators
    ''' between groups. Each group key fills one DataGridView2 row with mean, positive and negative
    ''' counts, median, variance, standard deviation, mean absolute deviation, highest and lowest;
    ''' the chart is then redrawn.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Try
            wartosciGrup.Clear()
            wartosciWierszy.Clear()
            Dim skala As Integer
            Dim kolumnaOdcietych As String = ""

            ' The grouping column is the Text of a checked Panel2 box, and clickcheckOdcietych
            ' lets only one be checked. If none is checked the name stays empty, the cell lookup
            ' by that name fails, and the catch shows its message.
            For Each elm In Panel2.Controls
                If elm.checked = True Then
                    kolumnaOdcietych = elm.text
                End If
            Next
            ' The key is Substring(ValueLeft, ValueRight - ValueLeft). With ValueLeft 2 and
            ' ValueRight 4, "AB1234" falls in group "12".
            skala = DoubleTrackBar1.ValueRight - DoubleTrackBar1.ValueLeft
            poczatekWycinka = DoubleTrackBar1.ValueLeft
            dlugoscWycinka = skala
            ' Spaces are removed first, so operators sit directly next to names and can be
            ' recognised as the first or last character of a piece.
            Dim ciagWzoru As String = TextBox2.Text.Trim.Replace(" ", "")
            ' Splitting on parentheses drops them without tracking nesting, so "((Kolumna1))"
            ' yields the same piece as "(Kolumna1)".
            Dim podzielCiag() As String = ciagWzoru.Split(New Char() {"("c, ")"c}, StringSplitOptions.RemoveEmptyEntries)
            Dim ciagOgraniczyciela = New String() {"+", "-", "*", "/"}
            Dim ogrOperacyjny As New List(Of String)
            Dim listaKolumn As New List(Of String)
            Dim listaKolumnZaprzeczen As New List(Of Boolean)
            ' Each piece is either a lone operator between groups, or a group whose first or last
            ' character may be an operator joining it to a neighbour.
            ' "(Kolumna1-Kolumna2)*Kolumna3" gives pieces "Kolumna1-Kolumna2" and "*Kolumna3",
            ' hence groups [Kolumna1-Kolumna2, Kolumna3] and joins [*]. "(Kolumna1)-Kolumna2" with
            ' values 5 and 3 gives joins [+] with the second group flagged, so the result is 5 +
            ' (-3) = 2.
            For x As Integer = 0 To podzielCiag.Count - 1
                If podzielCiag(x).Trim <> "" Then
                    If podzielCiag(x).Length > 1 Then
                        If ciagOgraniczyciela.Contains(podzielCiag(x).Trim.Substring(0, 1)) Or ciagOgraniczyciela.Contains(podzielCiag(x).Trim.Substring(podzielCiag(x).Length - 1)) Then
                            If ciagOgraniczyciela.Contains(podzielCiag(x).Trim.Substring(0, 1)) And ciagOgraniczyciela.Contains(podzielCiag(x).Trim.Substring(podzielCiag(x).Length - 1)) = False Then
                                ' A leading minus is not kept as a join. The group is flagged as
                                ' negated, and a "+" join is added only when a group comes before it.
                                If podzielCiag(x).Trim.Substring(0, 1) = "-" Then
                                    If listaKolumn.Count > 0 Then
                                        ogrOperacyjny.Add("+")
                                    End If
                                    listaKolumn.Add(podzielCiag(x).Trim.Substring(1, podzielCiag(x).Length - 1))
                                    listaKolumnZaprzeczen.Add(True)
                                Else
                                    ogrOperacyjny.Add(podzielCiag(x).Trim.Substring(0, 1))
                                    listaKolumn.Add(podzielCiag(x).Trim.Substring(1, podzielCiag(x).Length - 1))
                                    listaKolumnZaprzeczen.Add(False)
                                End If
                            ElseIf ciagOgraniczyciela.Contains(podzielCiag(x).Trim.Substring(podzielCiag(x).Length - 1)) And ciagOgraniczyciela.Contains(podzielCiag(x).Trim.Substring(0, 1)) = False Then
                                ' A trailing operator joins this group to the next piece, as in
                                ' "Kolumna1*" from "Kolumna1*(Kolumna2)".
                                listaKolumn.Add(podzielCiag(x).Substring(0, podzielCiag(x).Length - 1))
                                ogrOperacyjny.Add(podzielCiag(x).Substring(podzielCiag(x).Length - 1))
                                listaKolumnZaprzeczen.Add(False)
                            Else
                                ' An operator at both ends yields joins on both sides. A leading
                                ' minus is again turned into a negation flag plus a "+" join, and
                                ' the trailing operator is kept as written.
                                If podzielCiag(x).Trim.Substring(0, 1) = "-" Then
                                    listaKolumnZaprzeczen.Add(True)
                                    If listaKolumn.Count > 0 Then
                                        ogrOperacyjny.Add("+")
                                    End If
                                    listaKolumn.Add(podzielCiag(x).Trim.Substring(1, podzielCiag(x).Length - 2))
                                    ogrOperacyjny.Add(podzielCiag(x).Trim.Substring(podzielCiag(x).Length - 1))
                                Else
                                    listaKolumnZaprzeczen.Add(False)
                                    ogrOperacyjny.Add(podzielCiag(x).Trim.Substring(0, 1))
                                    listaKolumn.Add(podzielCiag(x).Trim.Substring(1, podzielCiag(x).Length - 2))
                                    ogrOperacyjny.Add(podzielCiag(x).Trim.Substring(podzielCiag(x).Length - 1))
                                End If

                            End If
                        Else
                            listaKolumn.Add(podzielCiag(x).Trim)
                            listaKolumnZaprzeczen.Add(False)
                        End If
                    Else
                        ' Any one-character piece is taken as a join operator.
                        ogrOperacyjny.Add(podzielCiag(x).Trim)
                    End If
                End If

            Next
            ' When no group was found, the whole formula text becomes a single group.
            If listaKolumn.Count = 0 Then
                listaKolumn.Add(TextBox2.Text)
                listaKolumnZaprzeczen.Add(False)
            End If
            For j As Integer = 0 To DataGridView1.RowCount - 1
                Dim wart_rzedna As Double = 0
                Dim wart_odciete As New List(Of Double)
                For i As Integer = 0 To listaKolumn.Count - 1
                    ' Operands and operators of a group are collected separately. For
                    ' "Kolumna1-2.5", Splittaj is ["Kolumna1", "2.5"] and the regex yields ["-"],
                    ' so operand k and operand k+1 are joined by operator k.
                    Dim Splittaj() As String = listaKolumn(i).Split(New Char() {"-"c, "+"c, "*"c, "/"c}, StringSplitOptions.RemoveEmptyEntries)
                    For l As Integer = 0 To Splittaj.Count - 1
                        Splittaj(l) = Trim(Splittaj(l))
                    Next
                    ' listawdzialan is reused here as scratch, so after a run it no longer holds
                    ' the formula's operators. clickcheckRzednych reads them back from TextBox2 when
                    ' more than one column is selected.
                    listawdzialan.Clear()
                    Dim tekst As String = listaKolumn(i)
                    Dim wzorzec As String = "[-+*/]"

                    For Each elm As Match In Regex.Matches(tekst, wzorzec)
                        listawdzialan.Add(elm.Groups(0).Value)
                    Next

                    Dim listaliczb As New List(Of Double)
                    For k As Integer = 0 To Splittaj.Count - 1
                        Dim value As Double = 0
                        ' An operand whose text contains "KOLUMN" in any letter case is read from
                        ' that column of row j; any other operand must be a number. The dot
                        ' becomes a comma before conversion under the current culture, so "2.5"
                        ' parses as 2.5 where that culture writes decimals with a comma.
                        If Splittaj(k).ToUpper.Contains("KOLUMN") Then
                            value = Replace(DataGridView1.Rows(j).Cells(Splittaj(k)).Value, ".", ",")

                        Else
                            value = Convert.ToDouble(Replace(Splittaj(k), ".", ","))
                        End If
                        ' The negation flag applies to the first operand only. A group written
                        ' "-Kolumna1+Kolumna2" with values 4 and 3 gives -4 + 3 = -1, not -(4 +
                        ' 3).
                        If listaKolumnZaprzeczen(i) = True Then
                            If k = 0 Then
                                listaliczb.Add(value * (-1))
                            Else
                                listaliczb.Add(value)
                            End If
                        Else
                            listaliczb.Add(value)
                        End If
                    Next
                    ' Operators are reduced by kind, not by position: every "/" first, then every
                    ' "*", then every "-", then every "+", each kind left to right. For 2*6/3 the
                    ' 6/3 is reduced to 2 first, then 2*2 gives 4.
                    If listawdzialan.Contains("/") Then
                        ' Each pass finds the first remaining "/", folds its two operands into one
                        ' and removes the operator, until none is left. A zero divisor yields
                        ' Infinity or NaN rather than an exception.
                        Do While True
                            Dim tymcz As Double = 0
                            Dim pom As Integer = 0
                            For k As Integer = 0 To listawdzialan.Count - 1
                                If listawdzialan(k) = "/" Then
                                    tymcz = listaliczb(k) / (listaliczb(k + 1))
                                    pom = k
                                    Exit For
                                End If
                            Next
                            If listawdzialan.Contains("/") = False Then
                                Exit Do
                            End If
                            listawdzialan.RemoveAt(pom)
                            listaliczb(pom) = tymcz
                            listaliczb.RemoveAt(pom + 1)
                        Loop
                    End If
                    If listawdzialan.Contains("*") Then
                        Do While True
                            Dim tymcz As Double = 0
                            Dim pom As Integer = 0
                            For k As Integer = 0 To listawdzialan.Count - 1
                                If listawdzialan(k) = "*" Then
                                    tymcz = listaliczb(k) * (listaliczb(k + 1))
                                    pom = k
                                    Exit For
                                End If
                            Next
                            If listawdzialan.Contains("*") = False Then
                                Exit Do
                            End If
                            listawdzialan.RemoveAt(pom)
                            listaliczb(pom) = tymcz
                            listaliczb.RemoveAt(pom + 1)
                        Loop
                    End If
                    If listawdzialan.Contains("-") Then
                        Do While True
                            Dim tymcz As Double = 0
                            Dim pom As Integer = 0
                            For k As Integer = 0 To listawdzialan.Count - 1
                                If listawdzialan(k) = "-" Then
                                    tymcz = listaliczb(k) - (listaliczb(k + 1))
                                    pom = k
                                    Exit For
                                End If
                            Next
                            If listawdzialan.Contains("-") = False Then
                                Exit Do
                            End If
                            listawdzialan.RemoveAt(pom)
                            listaliczb(pom) = tymcz
                            listaliczb.RemoveAt(pom + 1)
                        Loop
                    End If
                    If listawdzialan.Contains("+") Then
                        Do While True
                            Dim tymcz As Double = 0
                            Dim pom As Integer = 0
                            For k As Integer = 0 To listawdzialan.Count - 1
                                If listawdzialan(k) = "+" Then
                                    tymcz = listaliczb(k) + (listaliczb(k + 1))
                                    pom = k
                                    Exit For
                                End If
                            Next
                            If listawdzialan.Contains("+") = False Then
                                Exit Do
                            End If
                            listawdzialan.RemoveAt(pom)
                            listaliczb(pom) = tymcz
                            listaliczb.RemoveAt(pom + 1)
                        Loop
                    End If
                    ' After all four reductions one number remains, and it is the group's value.
                    wart_odciete.Add(listaliczb(0))

                Next
                If ogrOperacyjny.Count > 0 Then
                    ' The joins are copied because the reduction removes them, while the same
                    ' ogrOperacyjny must serve every row.
                    Dim ogrOperacyjny2 As New List(Of String)
                    ogrOperacyjny2.AddRange(ogrOperacyjny)
                    If ogrOperacyjny2.Contains("/") Then
                        Do While True
                            Dim tymcz As Double = 0
                            Dim pom As Integer = 0
                            For k As Integer = 0 To ogrOperacyjny2.Count - 1
                                If ogrOperacyjny2(k) = "/" Then
                                    tymcz = wart_odciete(k) / (wart_odciete(k + 1))
                                    pom = k
                                    Exit For
                                End If
                            Next
                            If ogrOperacyjny2.Contains("/") = False Then
                                Exit Do
                            End If
                            ogrOperacyjny2.RemoveAt(pom)
                            wart_odciete(pom) = tymcz
                            wart_odciete.RemoveAt(pom + 1)
                        Loop
                    End If
                    If ogrOperacyjny2.Contains("*") Then
                        Do While True
                            Dim tymcz As Double = 0
                            Dim pom As Integer = 0
                            For k As Integer = 0 To ogrOperacyjny2.Count - 1
                                If ogrOperacyjny2(k) = "*" Then
                                    tymcz = wart_odciete(k) * (wart_odciete(k + 1))
                                    pom = k
                                    Exit For
                                End If
                            Next
                            If ogrOperacyjny2.Contains("*") = False Then
                                Exit Do
                            End If
                            ogrOperacyjny2.RemoveAt(pom)
                            wart_odciete(pom) = tymcz
                            wart_odciete.RemoveAt(pom + 1)
                        Loop
                    End If
                    If ogrOperacyjny2.Contains("-") Then
                        Do While True
                            Dim tymcz As Double = 0
                            Dim pom As Integer = 0
                            For k As Integer = 0 To ogrOperacyjny2.Count - 1
                                If ogrOperacyjny2(k) = "-" Then
                                    tymcz = wart_odciete(k) - (wart_odciete(k + 1))
                                    pom = k
                                    Exit For
                                End If
                            Next
                            If ogrOperacyjny2.Contains("-") = False Then
                                Exit Do
                            End If
                            ogrOperacyjny2.RemoveAt(pom)
                            wart_odciete(pom) = tymcz
                            wart_odciete.RemoveAt(pom + 1)
                        Loop
                    End If
                    If ogrOperacyjny2.Contains("+") Then
                        Do While True
                            Dim tymcz As Double = 0
                            Dim pom As Integer = 0
                            For k As Integer = 0 To ogrOperacyjny2.Count - 1
                                If ogrOperacyjny2(k) = "+" Then
                                    tymcz = wart_odciete(k) + (wart_odciete(k + 1))
                                    pom = k
                                    Exit For
                                End If
                            Next
                            If ogrOperacyjny2.Contains("+") = False Then
                                Exit Do
                            End If
                            ogrOperacyjny2.RemoveAt(pom)
                            wart_odciete(pom) = tymcz
                            wart_odciete.RemoveAt(pom + 1)
                        Loop
                    End If
                End If
                ' With a single group and no joins, the row's result is that group's value
                ' unchanged.
                wart_rzedna = wart_odciete(0)

                ' The key is cut from each row's own text. A row whose text ends before ValueRight
                ' makes Substring throw, which ends the run through the catch.
                If wartosciGrup.ContainsKey(DataGridView1.Rows(j).Cells(kolumnaOdcietych).Value.ToString.Substring(DoubleTrackBar1.ValueLeft, skala)) Then
                    wartosciGrup(DataGridView1.Rows(j).Cells(kolumnaOdcietych).Value.ToString.Substring(DoubleTrackBar1.ValueLeft, skala)).Add(wart_rzedna)
                Else
                    Dim nowaGrupa As New List(Of Double)
                    nowaGrupa.Add(wart_rzedna)
                    wartosciGrup.Add(DataGridView1.Rows(j).Cells(kolumnaOdcietych).Value.ToString.Substring(DoubleTrackBar1.ValueLeft, skala), nowaGrupa)
                End If
                ' wartosciWierszy keeps the full time text with each row's value in row order, so
                ' the details window can re-slice it later.
                wartosciWierszy.Add(Tuple.Create(DataGridView1.Rows(j).Cells(kolumnaOdcietych).Value.ToString, wart_rzedna))
            Next

            ' DataGridView2 is cleared only after every row has been evaluated, so a run that
            ' fails in the loop leaves the previous summary in place.
            DataGridView2.Rows.Clear()
            For Each grupa As KeyValuePair(Of String, List(Of Double)) In wartosciGrup
                DataGridView2.Rows.Add()

                DataGridView2.Rows.Item(DataGridView2.Rows.Count - 1).Cells(0).Value = grupa.Key
                ' Worked example for the group [3, -1, 2, 4]. Mean 8 / 4 = 2; three positive and
                ' one negative, with zeros counted as neither. Sorted [-1, 2, 3, 4] gives median
                ' (2 + 3) / 2 = 2.5. Variance (9 + 0 + 1 + 4) / 4 = 3.5, divided by the count.
                ' Mean absolute deviation (3 + 0 + 1 + 2) / 4 = 1.5; highest 4, lowest -1.
                Dim suma As Double = 0
                Dim ile_dodatnich As Integer = 0
                Dim ile_ujemnych As Integer = 0
                ' Every group holds at least one value, so Value(0) can seed the highest and
                ' lowest.
                Dim najwyzsza As Double = grupa.Value(0)
                Dim najnizsza As Double = grupa.Value(0)
                For l As Integer = 0 To grupa.Value.Count - 1
                    suma += grupa.Value(l)
                    If grupa.Value(l) > najwyzsza Then
                        najwyzsza = grupa.Value(l)
                    End If
                    If grupa.Value(l) < najnizsza Then
                        najnizsza = grupa.Value(l)
                    End If
                    If grupa.Value(l) < 0 Then
                        ile_ujemnych += 1
                    ElseIf grupa.Value(l) > 0 Then
                        ile_dodatnich += 1
                    End If
                Next
                Dim mediana As Double = 0
                ' Sort works in place, so the lists in wartosciGrup are left sorted after this.
                ' wartosciWierszy is unaffected.
                grupa.Value.Sort()
                ' An even count of 4 averages indices 2 and 1. An odd count of 5 takes
                ' Ceiling(2.5) - 1 = 2, the middle index.
                If grupa.Value.Count Mod 2 = 0 Then
                    mediana = (grupa.Value(grupa.Value.Count / 2) + grupa.Value((grupa.Value.Count / 2) - 1)) / 2
                Else
                    mediana = grupa.Value(Math.Ceiling((grupa.Value.Count / 2)) - 1)
                End If

                ' From here suma holds the mean, and both deviations below are measured from it.
                suma /= grupa.Value.Count

                Dim wariancja As Double = 0
                Dim odchylenie_prze As Double = 0
                For m = 0 To grupa.Value.Count - 1
                    odchylenie_prze += Math.Abs(grupa.Value(m) - suma)
                    wariancja += ((grupa.Value(m) - suma) ^ 2)
                Next
                wariancja /= grupa.Value.Count
                odchylenie_prze /= grupa.Value.Count

                DataGridView2.Rows.Item(DataGridView2.Rows.Count - 1).Cells(1).Value = suma
                DataGridView2.Rows.Item(DataGridView2.Rows.Count - 1).Cells(2).Value = ile_dodatnich
                DataGridView2.Rows.Item(DataGridView2.Rows.Count - 1).Cells(3).Value = ile_ujemnych
                ' A tie between positives and negatives colours the negative cell.
                If ile_dodatnich > ile_ujemnych Then
                    DataGridView2.Rows.Item(DataGridView2.Rows.Count - 1).Cells(2).Style.BackColor = Color.YellowGreen
                Else
                    DataGridView2.Rows.Item(DataGridView2.Rows.Count - 1).Cells(3).Style.BackColor = Color.Tomato
                End If

                DataGridView2.Rows.Item(DataGridView2.Rows.Count - 1).Cells(4).Value = mediana
                DataGridView2.Rows.Item(DataGridView2.Rows.Count - 1).Cells(5).Value = wariancja
                DataGridView2.Rows.Item(DataGridView2.Rows.Count - 1).Cells(6).Value = Math.Sqrt(wariancja)
                DataGridView2.Rows.Item(DataGridView2.Rows.Count - 1).Cells(7).Value = odchylenie_prze
                DataGridView2.Rows.Item(DataGridView2.Rows.Count - 1).Cells(8).Value = najwyzsza
                DataGridView2.Rows.Item(DataGridView2.Rows.Count - 1).Cells(9).Value = najnizsza
                ' Label for the details cell; DataGridView2_CellContentClick opens that group's
                ' rows when a cell in a button column is clicked.
                DataGridView2.Rows.Item(DataGridView2.Rows.Count - 1).Cells(10).Value = "Szczegóły"

            Next
            tworz_wykres()
        Catch ex As Exception
            ' Every failure in the block, whatever its cause, shows this one fixed message.
            MsgBox("Nie wskazałeś/aś danych do obliczeń.")
            Exit Sub
        End Try
    End Sub

    Private Sub Label5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label5.Click
        sprawdzaczPoprawnosci()
    End Sub

    ''' <summary>
    ''' Runs four hand-checkable trials of the formula in TextBox2. Each trial gives every
    ''' non-numeric name in it a random integer from 1 to 19, with different numbers for different
    ''' names. The formula is then evaluated with the same parsing and reduction as Button2_Click
    ''' and the numbers are written into the formula text. All four "formula=result" lines appear in
    ''' one message box, and no table cell is read.
    ''' </summary>
    Private Sub sprawdzaczPoprawnosci()
        Dim wynik As String = ""
        For l As Integer = 0 To 3

            Dim slownik As New Dictionary(Of String, Double)
            Dim ciagWzoru As String = TextBox2.Text.Trim.Replace(" ", "")
            Dim podzielCiag() As String = ciagWzoru.Split(New Char() {"("c, ")"c}, StringSplitOptions.RemoveEmptyEntries)
            'nazwy kolumn
            Dim podzielCiag2() As String = ciagWzoru.Split(New Char() {"("c, ")"c, "+"c, "-"c, "*"c, "/"c}, StringSplitOptions.RemoveEmptyEntries)
            Dim ciagOgraniczyciela = New String() {"+", "-", "*", "/"}
            Dim ogrOperacyjny As New List(Of String)
            Dim listaKolumn As New List(Of String)
            Dim listaKolumnZaprzeczen As New List(Of Boolean)
            'Sprawdzenie poprawności ciągu, i generowanie wartości liczbowych jako stałych
            For x As Integer = 0 To podzielCiag2.Count - 1
                If IsNumeric(podzielCiag2(x)) = False Then
                    If slownik.ContainsKey(podzielCiag2(x)) = False Then
                        Do While True
                            ' A number is drawn again until it is unused in this trial, so no two
                            ' names share a value.
                            Dim value As Integer = ran.Next(1, 20)
                            If slownik.ContainsValue(CDbl(value)) = False Then
                                slownik.Add(podzielCiag2(x), CDbl(value))
                                Exit Do
                            End If
                        Loop

                    End If
                End If
            Next
            For x As Integer = 0 To podzielCiag.Count - 1
                If podzielCiag(x).Trim <> "" Then
                    If podzielCiag(x).Length > 1 Then
                        If ciagOgraniczyciela.Contains(podzielCiag(x).Trim.Substring(0, 1)) Or ciagOgraniczyciela.Contains(podzielCiag(x).Trim.Substring(podzielCiag(x).Length - 1)) Then
                            If ciagOgraniczyciela.Contains(podzielCiag(x).Trim.Substring(0, 1)) And ciagOgraniczyciela.Contains(podzielCiag(x).Trim.Substring(podzielCiag(x).Length - 1)) = False Then
                                If podzielCiag(x).Trim.Substring(0, 1) = "-" Then
                                    If listaKolumn.Count > 0 Then
                                        ogrOperacyjny.Add("+")
                                    End If
                                    listaKolumn.Add(podzielCiag(x).Trim.Substring(1, podzielCiag(x).Length - 1))
                                    listaKolumnZaprzeczen.Add(True)
                                Else
                                    ogrOperacyjny.Add(podzielCiag(x).Trim.Substring(0, 1))
                                    listaKolumn.Add(podzielCiag(x).Trim.Substring(1, podzielCiag(x).Length - 1))
                                    listaKolumnZaprzeczen.Add(False)
                                End If
                            ElseIf ciagOgraniczyciela.Contains(podzielCiag(x).Trim.Substring(podzielCiag(x).Length - 1)) And ciagOgraniczyciela.Contains(podzielCiag(x).Trim.Substring(0, 1)) = False Then
                                listaKolumn.Add(podzielCiag(x).Substring(0, podzielCiag(x).Length - 1))
                                ogrOperacyjny.Add(podzielCiag(x).Substring(podzielCiag(x).Length - 1))
                                listaKolumnZaprzeczen.Add(False)
                            Else
                                If podzielCiag(x).Trim.Substring(0, 1) = "-" Then
                                    listaKolumnZaprzeczen.Add(True)
                                    If listaKolumn.Count > 0 Then
                                        ogrOperacyjny.Add("+")
                                    End If
                                    listaKolumn.Add(podzielCiag(x).Trim.Substring(1, podzielCiag(x).Length - 2))
                                    ogrOperacyjny.Add(podzielCiag(x).Trim.Substring(podzielCiag(x).Length - 1))
                                Else
                                    listaKolumnZaprzeczen.Add(False)
                                    ogrOperacyjny.Add(podzielCiag(x).Trim.Substring(0, 1))
                                    listaKolumn.Add(podzielCiag(x).Trim.Substring(1, podzielCiag(x).Length - 2))
                                    ogrOperacyjny.Add(podzielCiag(x).Trim.Substring(podzielCiag(x).Length - 1))
                                End If

                            End If
                        Else
                            listaKolumn.Add(podzielCiag(x).Trim)
                            listaKolumnZaprzeczen.Add(False)
                        End If
                    Else
                        ogrOperacyjny.Add(podzielCiag(x).Trim)
                    End If
                End If

            Next
            If listaKolumn.Count = 0 Then
                listaKolumn.Add(TextBox2.Text)
                listaKolumnZaprzeczen.Add(False)
            End If
            Dim wart_rzedna As Double = 0
            Dim wart_odciete As New List(Of Double)
            For i As Integer = 0 To listaKolumn.Count - 1
                Dim Splittaj() As String = listaKolumn(i).Split(New Char() {"-"c, "+"c, "*"c, "/"c}, StringSplitOptions.RemoveEmptyEntries)
                For l2 As Integer = 0 To Splittaj.Count - 1
                    Splittaj(l2) = Trim(Splittaj(l2))
                Next
                listawdzialan.Clear()
                Dim tekst As String = listaKolumn(i)
                Dim wzorzec As String = "[-+*/]"

                For Each elm As Match In Regex.Matches(tekst, wzorzec)
                    listawdzialan.Add(elm.Groups(0).Value)
                Next

                Dim listaliczb As New List(Of Double)
                For k As Integer = 0 To Splittaj.Count - 1
                    Dim value As Double = 0

                    ' Column names are looked up in the trial dictionary instead of the table.
                    If Splittaj(k).ToUpper.Contains("KOLUMN") Then
                        value = slownik(Splittaj(k))

                    Else
                        value = Convert.ToDouble(Replace(Splittaj(k), ".", ","))
                    End If
                    If listaKolumnZaprzeczen(i) = True Then
                        If k = 0 Then
                            listaliczb.Add(value * (-1))
                        Else
                            listaliczb.Add(value)
                        End If
                    Else
                        listaliczb.Add(value)
                    End If
                Next
                If listawdzialan.Contains("/") Then
                    Do While True
                        Dim tymcz As Double = 0
                        Dim pom As Integer = 0
                        For k As Integer = 0 To listawdzialan.Count - 1
                            If listawdzialan(k) = "/" Then
                                tymcz = listaliczb(k) / (listaliczb(k + 1))
                                pom = k
                                Exit For
                            End If
                        Next
                        If listawdzialan.Contains("/") = False Then
                            Exit Do
                        End If
                        listawdzialan.RemoveAt(pom)
                        listaliczb(pom) = tymcz
                        listaliczb.RemoveAt(pom + 1)
                    Loop
                End If
                If listawdzialan.Contains("*") Then
                    Do While True
                        Dim tymcz As Double = 0
                        Dim pom As Integer = 0
                        For k As Integer = 0 To listawdzialan.Count - 1
                            If listawdzialan(k) = "*" Then
                                tymcz = listaliczb(k) * (listaliczb(k + 1))
                                pom = k
                                Exit For
                            End If
                        Next
                        If listawdzialan.Contains("*") = False Then
                            Exit Do
                        End If
                        listawdzialan.RemoveAt(pom)
                        listaliczb(pom) = tymcz
                        listaliczb.RemoveAt(pom + 1)
                    Loop
                End If
                If listawdzialan.Contains("-") Then
                    Do While True
                        Dim tymcz As Double = 0
                        Dim pom As Integer = 0
                        For k As Integer = 0 To listawdzialan.Count - 1
                            If listawdzialan(k) = "-" Then
                                tymcz = listaliczb(k) - (listaliczb(k + 1))
                                pom = k
                                Exit For
                            End If
                        Next
                        If listawdzialan.Contains("-") = False Then
                            Exit Do
                        End If
                        listawdzialan.RemoveAt(pom)
                        listaliczb(pom) = tymcz
                        listaliczb.RemoveAt(pom + 1)
                    Loop
                End If
                If listawdzialan.Contains("+") Then
                    Do While True
                        Dim tymcz As Double = 0
                        Dim pom As Integer = 0
                        For k As Integer = 0 To listawdzialan.Count - 1
                            If listawdzialan(k) = "+" Then
                                tymcz = listaliczb(k) + (listaliczb(k + 1))
                                pom = k
                                Exit For
                            End If
                        Next
                        If listawdzialan.Contains("+") = False Then
                            Exit Do
                        End If
                        listawdzialan.RemoveAt(pom)
                        listaliczb(pom) = tymcz
                        listaliczb.RemoveAt(pom + 1)
                    Loop
                End If
                wart_odciete.Add(listaliczb(0))

            Next
            If ogrOperacyjny.Count > 0 Then
                Dim ogrOperacyjny2 As New List(Of String)
                ogrOperacyjny2.AddRange(ogrOperacyjny)
                If ogrOperacyjny2.Contains("/") Then
                    Do While True
                        Dim tymcz As Double = 0
                        Dim pom As Integer = 0
                        For k As Integer = 0 To ogrOperacyjny2.Count - 1
                            If ogrOperacyjny2(k) = "/" Then
                                tymcz = wart_odciete(k) / (wart_odciete(k + 1))
                                pom = k
                                Exit For
                            End If
                        Next
                        If ogrOperacyjny2.Contains("/") = False Then
                            Exit Do
                        End If
                        ogrOperacyjny2.RemoveAt(pom)
                        wart_odciete(pom) = tymcz
                        wart_odciete.RemoveAt(pom + 1)
                    Loop
                End If
                If ogrOperacyjny2.Contains("*") Then
                    Do While True
                        Dim tymcz As Double = 0
                        Dim pom As Integer = 0
                        For k As Integer = 0 To ogrOperacyjny2.Count - 1
                            If ogrOperacyjny2(k) = "*" Then
                                tymcz = wart_odciete(k) * (wart_odciete(k + 1))
                                pom = k
                                Exit For
                            End If
                        Next
                        If ogrOperacyjny2.Contains("*") = False Then
                            Exit Do
                        End If
                        ogrOperacyjny2.RemoveAt(pom)
                        wart_odciete(pom) = tymcz
                        wart_odciete.RemoveAt(pom + 1)
                    Loop
                End If
                If ogrOperacyjny2.Contains("-") Then
                    Do While True
                        Dim tymcz As Double = 0
                        Dim pom As Integer = 0
                        For k As Integer = 0 To ogrOperacyjny2.Count - 1
                            If ogrOperacyjny2(k) = "-" Then
                                tymcz = wart_odciete(k) - (wart_odciete(k + 1))
                                pom = k
                                Exit For
                            End If
                        Next
                        If ogrOperacyjny2.Contains("-") = False Then
                            Exit Do
                        End If
                        ogrOperacyjny2.RemoveAt(pom)
                        wart_odciete(pom) = tymcz
                        wart_odciete.RemoveAt(pom + 1)
                    Loop
                End If
                If ogrOperacyjny2.Contains("+") Then
                    Do While True
                        Dim tymcz As Double = 0
                        Dim pom As Integer = 0
                        For k As Integer = 0 To ogrOperacyjny2.Count - 1
                            If ogrOperacyjny2(k) = "+" Then
                                tymcz = wart_odciete(k) + (wart_odciete(k + 1))
                                pom = k
                                Exit For
                            End If
                        Next
                        If ogrOperacyjny2.Contains("+") = False Then
                            Exit Do
                        End If
                        ogrOperacyjny2.RemoveAt(pom)
                        wart_odciete(pom) = tymcz
                        wart_odciete.RemoveAt(pom + 1)
                    Loop
                End If
            End If
            wart_rzedna = wart_odciete(0)
            ' Each name is replaced by its number. "Kolumna1-Kolumna2" with 7 and 4 becomes "7-4"
            ' and is shown as "7-4=3".
            For j As Integer = 0 To slownik.Count - 1
                ciagWzoru = ciagWzoru.Replace(slownik.Keys(j), CStr(slownik.Values(j)))
            Next
            wynik &= ciagWzoru & "=" & wart_rzedna.ToString & vbCrLf
        Next
        MsgBox(wynik)
    End Sub

    ''' <summary>
    ''' Rebuilds all eight series from DataGridView2. A statistic series is filled only when its
    ''' header checkbox is checked, and "przewaga" only when CheckBoxNaglowkowWierszy is. Every
    ''' point uses the group key in cell 0 as X, in grid row order. The Y axis is then fixed to the
    ''' smallest and largest plotted value.
    ''' </summary>
    Private Sub tworz_wykres()
        wykres.ChartAreas(0).AxisY.LabelStyle.Format = "N2"
        Dim minimumY As Double = 0
        Dim maksimumY As Double = 0
        wykres.Series.Clear()
        ' The series order is fixed: 0 przewaga, 1 highest (cell 8), 2 lowest (cell 9), 3 variance
        ' (cell 5), 4 standard deviation (cell 6), 5 mean absolute deviation (cell 7), 6 mean
        ' (cell 1), 7 median (cell 4).
        wykres.Series.Add(0)
        wykres.Series.Add(1)
        wykres.Series.Add(2)
        wykres.Series.Add(3)
        wykres.Series.Add(4)
        wykres.Series.Add(5)
        wykres.Series.Add(6)
        wykres.Series.Add(7)
        wykres.Series(0).Name = "przewaga"
        wykres.Series(0).Color = Color.Aqua
        wykres.Series(0).BorderWidth = 2
        wykres.Series(0).ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Column
        wykres.Series(1).Name = "Wart. najwyższa"
        wykres.Series(1).Color = Color.Green
        wykres.Series(1).BorderWidth = 2
        wykres.Series(1).ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Column
        wykres.Series(2).Name = "Wart. najniższa"
        wykres.Series(2).Color = Color.Tomato
        wykres.Series(2).BorderWidth = 2
        wykres.Series(2).ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Column
        wykres.Series(3).Name = "Wariancja"
        wykres.Series(3).Color = Color.Violet
        wykres.Series(3).BorderWidth = 2
        wykres.Series(3).ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.StepLine
        wykres.Series(4).Name = "Odchylenie standardowe"
        wykres.Series(4).Color = Color.Orange
        wykres.Series(4).BorderWidth = 2
        wykres.Series(4).ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.StepLine
        wykres.Series(5).Name = "Odchylenie przeciętne"
        wykres.Series(5).Color = Color.GreenYellow
        wykres.Series(5).BorderWidth = 2
        wykres.Series(5).ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.StepLine
        wykres.Series(6).Name = "Średnia"
        wykres.Series(6).Color = Color.FromArgb(128, 128, 255)
        wykres.Series(6).BorderWidth = 2
        wykres.Series(6).ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Spline
        wykres.Series(7).Name = "Mediana"
        wykres.Series(7).Color = Color.Red
        wykres.Series(7).BorderWidth = 2
        wykres.Series(7).ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.StepLine

        ' minimumY and maksimumY are seeded from the first row of the last series drawn, so the
        ' range below starts from a plotted value. If nothing is drawn, both stay 0. Reading
        ' Rows(0) needs at least one result row.
        If listaCheckBoxow(5).Checked = True Then
            For j As Integer = 0 To DataGridView2.Rows.Count - 1
                wykres.Series(1).Points.AddXY(DataGridView2.Rows(j).Cells(0).Value, DataGridView2.Rows(j).Cells(8).Value)
            Next
            minimumY = DataGridView2.Rows(0).Cells(8).Value
            maksimumY = DataGridView2.Rows(0).Cells(8).Value
        End If
        If listaCheckBoxow(6).Checked = True Then
            For j As Integer = 0 To DataGridView2.Rows.Count - 1
                wykres.Series(2).Points.AddXY(DataGridView2.Rows(j).Cells(0).Value, DataGridView2.Rows(j).Cells(9).Value)
            Next
            minimumY = DataGridView2.Rows(0).Cells(9).Value
            maksimumY = DataGridView2.Rows(0).Cells(9).Value
        End If
        If listaCheckBoxow(0).Checked = True Then
            For j As Integer = 0 To DataGridView2.Rows.Count - 1
                wykres.Series(6).Points.AddXY(DataGridView2.Rows(j).Cells(0).Value, DataGridView2.Rows(j).Cells(1).Value)
            Next
            minimumY = DataGridView2.Rows(0).Cells(1).Value
            maksimumY = DataGridView2.Rows(0).Cells(1).Value
        End If
        If listaCheckBoxow(1).Checked = True Then
            For j As Integer = 0 To DataGridView2.Rows.Count - 1
                wykres.Series(7).Points.AddXY(DataGridView2.Rows(j).Cells(0).Value, DataGridView2.Rows(j).Cells(4).Value)
            Next
            minimumY = DataGridView2.Rows(0).Cells(4).Value
            maksimumY = DataGridView2.Rows(0).Cells(4).Value
        End If
        If listaCheckBoxow(2).Checked = True Then
            For j As Integer = 0 To DataGridView2.Rows.Count - 1
                wykres.Series(3).Points.AddXY(DataGridView2.Rows(j).Cells(0).Value, DataGridView2.Rows(j).Cells(5).Value)
            Next
            minimumY = DataGridView2.Rows(0).Cells(5).Value
            maksimumY = DataGridView2.Rows(0).Cells(5).Value
        End If
        If listaCheckBoxow(3).Checked = True Then
            For j As Integer = 0 To DataGridView2.Rows.Count - 1
                wykres.Series(4).Points.AddXY(DataGridView2.Rows(j).Cells(0).Value, DataGridView2.Rows(j).Cells(6).Value)
            Next
            minimumY = DataGridView2.Rows(0).Cells(6).Value
            maksimumY = DataGridView2.Rows(0).Cells(6).Value
        End If
        If listaCheckBoxow(4).Checked = True Then
            For j As Integer = 0 To DataGridView2.Rows.Count - 1
                wykres.Series(5).Points.AddXY(DataGridView2.Rows(j).Cells(0).Value, DataGridView2.Rows(j).Cells(7).Value)
            Next
            minimumY = DataGridView2.Rows(0).Cells(7).Value
            maksimumY = DataGridView2.Rows(0).Cells(7).Value
        End If
        ' dodatnie becomes the largest positive group mean, ujemne the most negative one, and maks
        ' the larger of their magnitudes. Means [1.5, -2, 0.5] give maks 2.
        Dim dodatnie As Double = 0
        Dim ujemne As Double = 0
        For lp As Integer = 0 To DataGridView2.Rows.Count - 1
            If DataGridView2.Rows(lp).Cells(1).Value < 0 Then
                If DataGridView2.Rows(lp).Cells(1).Value < ujemne Then
                    ujemne = DataGridView2.Rows(lp).Cells(1).Value
                End If
            ElseIf DataGridView2.Rows(lp).Cells(1).Value > 0 Then
                If DataGridView2.Rows(lp).Cells(1).Value > dodatnie Then
                    dodatnie = DataGridView2.Rows(lp).Cells(1).Value
                End If
            End If

        Next


        Dim maks As Double = 0

        If (ujemne * (-1)) > dodatnie Then
            maks = ujemne * (-1)
        Else
            maks = dodatnie
        End If
        If CheckBoxNaglowkowWierszy.Checked Then
            For j As Integer = 0 To DataGridView2.Rows.Count - 1
                ' przewaga is (positives - negatives) / (positives + negatives), scaled by maks.
                ' Three positives and one negative with maks 2 give 0.5 * 2 = 1. A group of only
                ' zeros gives 0 / 0, which is NaN.
                Dim proporcja As Double = (DataGridView2.Rows(j).Cells(2).Value - DataGridView2.Rows(j).Cells(3).Value) / (DataGridView2.Rows(j).Cells(2).Value + DataGridView2.Rows(j).Cells(3).Value)
                proporcja *= maks
                wykres.Series(0).Points.AddXY(DataGridView2.Rows(j).Cells(0).Value, proporcja)
            Next
            minimumY = wykres.Series(0).Points(0).YValues(0)
            maksimumY = wykres.Series(0).Points(0).YValues(0)
        End If

        ' The scan covers every series, including unchecked ones, which are empty and add nothing.
        For i As Integer = 0 To wykres.Series.Count - 1
            For j As Integer = 0 To wykres.Series(i).Points.Count - 1
                If wykres.Series(i).Points(j).YValues(0) > maksimumY Then
                    maksimumY = wykres.Series(i).Points(j).YValues(0)
                End If
                If wykres.Series(i).Points(j).YValues(0) < minimumY Then
                    minimumY = wykres.Series(i).Points(j).YValues(0)
                End If
            Next
        Next
        wykres.ChartAreas(0).AxisY.Minimum = minimumY
        wykres.ChartAreas(0).AxisY.Maximum = maksimumY
    End Sub

    ''' <summary>
    ''' Toggles the chart between filling the form and its anchored size, whose right edge lines up
    ''' with DataGridView2's right edge. BringToFront keeps the filled chart above the other
    ''' controls.
    ''' </summary>
    Private Sub wykres_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles wykres.DoubleClick

        wykres.BringToFront()
        If wykres.Dock = DockStyle.Fill Then
            wykres.Dock = DockStyle.None
            wykres.Anchor = AnchorStyles.Top Or AnchorStyles.Left Or AnchorStyles.Right
            wykres.Size = New Size((DataGridView2.Width + DataGridView2.Location.X) - wykres.Location.X, wykres.Height)

        Else
            wykres.Dock = DockStyle.Fill

        End If
    End Sub

    ''' <summary>
    ''' Previews the slice that Button2_Click will use as the group key, taken from the first row's
    ''' text.
    ''' </summary>
    Private Sub DoubleTrackBar1_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DoubleTrackBar1.ValueChanged
        If DoubleTrackBar1.Enabled Then
            Dim zakres As Integer = DoubleTrackBar1.ValueRight - DoubleTrackBar1.ValueLeft
            Label4.Text = tekstPodzielny.Substring(DoubleTrackBar1.ValueLeft, zakres)
        End If

    End Sub

    ''' <summary>
    ''' The chart reads groups in grid row order, so it is rebuilt after a header click, but only
    ''' when more than one row exists.
    ''' </summary>
    Private Sub DataGridView2_ColumnHeaderMouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles DataGridView2.ColumnHeaderMouseClick
        If DataGridView2.Rows.Count > 1 Then
            tworz_wykres()
        End If
    End Sub

    ''' <summary>
    ''' Shared by CheckBoxNaglowkowWierszy and every header box. It takes no parameters, which
    ''' Visual Basic's relaxed delegate conversion accepts for CheckedChanged. It redraws only once
    ''' results exist.
    ''' </summary>
    Private Sub CheckBoxCheckChange()

        If DataGridView2.Rows.Count > 0 Then
            tworz_wykres()
        End If

    End Sub

    ''' <summary>
    ''' Runs for every painted cell and places the header checkboxes over the visible part of each
    ''' column header, because scrolling and resizing move the headers. licznikCheckBox follows the
    ''' same column filter as Form1_Load, so it indexes listaCheckBoxow in step.
    ''' </summary>
    Private Sub DataGridView2_CellPainting(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellPaintingEventArgs) Handles DataGridView2.CellPainting
        If paintingcontrol = False Then

            ' A row header narrower than 18 pixels cannot hold the box.
            If DataGridView2.RowHeadersWidth < 18 Then
                CheckBoxNaglowkowWierszy.Visible = False
            Else
                CheckBoxNaglowkowWierszy.Visible = True
                CheckBoxNaglowkowWierszy.Location = New Point(((DataGridView2.RowHeadersWidth - 18) / 2), 3)
            End If

            Dim czyPierwszy As Boolean = True
            Dim licznikCheckBox As Integer = 0
            For j As Integer = 0 To DataGridView2.ColumnCount - 2
                If j <> 2 And j <> 3 And j <> 0 Then
                    Dim rec As Rectangle = DataGridView2.GetCellDisplayRectangle(j, -1, True)
                    Dim polozenie As New Point
                    polozenie.Y = 3
                    ' A header clipped by no more than 20 pixels counts as shown, unless it starts
                    ' within 20 pixels of the grid's left edge. The first shown box sits 20 pixels
                    ' in from the right of the visible rectangle; later boxes sit 20 pixels in
                    ' from the right of the full column width.
                    If rec.Width >= DataGridView2.Columns(j).Width - 20 Then
                        If rec.Location.X > 20 Then
                            listaCheckBoxow(licznikCheckBox).Visible = True
                            If czyPierwszy Then
                                polozenie.X = rec.Location.X + rec.Width - 20
                            Else
                                polozenie.X = (rec.Location.X) + DataGridView2.Columns(j).Width - 20
                            End If
                            czyPierwszy = False

                        Else
                            listaCheckBoxow(licznikCheckBox).Visible = False
                        End If

                        listaCheckBoxow(licznikCheckBox).Location = polozenie
                        licznikCheckBox += 1
                    Else
                        ' A header clipped by more than 20 pixels gets a box only if it is the
                        ' first shown column and its visible part is wider than 20 pixels. Hidden
                        ' boxes still receive polozenie, whose X is then 0.
                        If rec.Location.X > 20 Then
                            If czyPierwszy Then
                                If rec.Location.X > 0 Then
                                    If rec.Width > 20 Then
                                        listaCheckBoxow(licznikCheckBox).Visible = True
                                        polozenie.X = rec.Location.X + rec.Width - 20
                                        czyPierwszy = False
                                    Else
                                        listaCheckBoxow(licznikCheckBox).Visible = False
                                    End If
                                End If
                            Else
                                listaCheckBoxow(licznikCheckBox).Visible = False
                            End If
                        Else
                            listaCheckBoxow(licznikCheckBox).Visible = False
                        End If
                        listaCheckBoxow(licznikCheckBox).Location = polozenie
                        licznikCheckBox += 1
                    End If
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' For each operator the regex finds in TextBox2, shows the match's group count and then each
    ''' group's text in message boxes. The pattern has no capture groups, so each match has one
    ''' group: the operator itself.
    ''' </summary>
    Private Sub Button3_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim tekst As String = TextBox2.Text
        Dim wzorzec As String = "[-+*/]"
        For Each elm As Match In Regex.Matches(tekst, wzorzec)
            MsgBox(elm.Groups.Count.ToString)
            For j As Integer = 0 To elm.Groups.Count - 1
                MsgBox(elm.Groups(j).Value.ToString)

            Next
            Select Case elm.Groups(2).Value
                Case "+"
                Case "-"
                Case "*"
                Case "/"
            End Select
        Next
    End Sub

    ''' <summary>
    ''' After rows are removed from the summary, the chart is rebuilt from the rows that remain,
    ''' provided more than one remains.
    ''' </summary>
    Private Sub DataGridView2_RowsRemoved(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowsRemovedEventArgs) Handles DataGridView2.RowsRemoved
        If DataGridView2.Rows.Count > 1 Then
            tworz_wykres()
        End If
    End Sub

    ''' <summary>
    ''' Opens Form2 with every row whose slice matches the clicked group key, in the original row
    ''' order. The rows are passed as pairs of full grouping text and formula result. Only clicks on
    ''' a button column below the header row are handled.
    ''' </summary>
    Private Sub DataGridView2_CellContentClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView2.CellContentClick
        Dim ci As DataGridView = CType(sender, DataGridView)
        If TypeOf (ci.Columns(e.ColumnIndex)) Is DataGridViewButtonColumn = True Then
            If e.RowIndex >= 0 Then
                If IsDBNull(DataGridView2.Rows(e.RowIndex).Cells(0).Value) = False Then
                    Dim listaTupli As New List(Of Tuple(Of String, Double))
                    For j As Integer = 0 To wartosciWierszy.Count - 1
                        ' The slice is the one used by Start, so moving the slider afterwards
                        ' does not change which rows match.
                        Dim wycinek As String = wartosciWierszy(j).Item1.Substring(poczatekWycinka, dlugoscWycinka)
                        If wycinek = DataGridView2.Rows(e.RowIndex).Cells(0).Value Then
                            listaTupli.Add(wartosciWierszy(j))
                        End If
                    Next

                    Dim form = New Form2
                    form.MyData = listaTupli
                    form.Show()

                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Replaces each selected formula column, from the second row on, with its difference from the
    ''' row before, then deletes the first row, which has no predecessor. [10, 12, 9] becomes [2,
    ''' -3]. The previous value is read from the copy kopia, so it is the original value even though
    ''' the row above has already been overwritten.
    ''' </summary>
    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click
        If listawybranychcheckboxow.Count > 0 Then
            Dim kopia As DataSet = ds.Copy
            For z = 1 To ds.Tables(0).Rows.Count - 1
                For g = 0 To listawybranychcheckboxow.Count - 1
                    Dim biezaca As Double = Replace(kopia.Tables(0).Rows(z)(listawybranychcheckboxow(g).Text), ".", ",")
                    Dim poprzednia As Double = Replace(kopia.Tables(0).Rows(z - 1)(listawybranychcheckboxow(g).Text), ".", ",")
                    ds.Tables(0).Rows(z)(listawybranychcheckboxow(g).Text) = (biezaca - poprzednia)
                Next
            Next
            ds.Tables(0).Rows(0).Delete()
            Dim dt As DataTable = ds.Tables(0)
            DataGridView1.DataSource = Nothing
            DataGridView1.Rows.Clear()
            DataGridView1.DataSource = dt
        End If
    End Sub

    ''' <summary>
    ''' Same pass as Button7_Click, but each value becomes the natural log of its ratio to the
    ''' previous one, so [10, 20] gives ln 2 ≈ 0.693. A zero ratio gives negative infinity and a
    ''' negative ratio gives NaN, without an exception.
    ''' </summary>
    Private Sub Button10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button10.Click
        If listawybranychcheckboxow.Count > 0 Then
            Dim kopia As DataSet = ds.Copy
            For z = 1 To ds.Tables(0).Rows.Count - 1
                For g = 0 To listawybranychcheckboxow.Count - 1
                    Dim biezaca As Double = Replace(kopia.Tables(0).Rows(z)(listawybranychcheckboxow(g).Text), ".", ",")
                    Dim poprzednia As Double = Replace(kopia.Tables(0).Rows(z - 1)(listawybranychcheckboxow(g).Text), ".", ",")
                    ds.Tables(0).Rows(z)(listawybranychcheckboxow(g).Text) = Math.Log(biezaca / poprzednia)
                Next
            Next
            ds.Tables(0).Rows(0).Delete()
            Dim dt As DataTable = ds.Tables(0)
            DataGridView1.DataSource = Nothing
            DataGridView1.Rows.Clear()
            DataGridView1.DataSource = dt
        End If
    End Sub

    ''' <summary>
    ''' Same pass with the relative change (current - previous) / previous, so [10, 12, 9] gives
    ''' [0.2, -0.25]. A previous value of 0 gives Infinity or NaN.
    ''' </summary>
    Private Sub Button8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button8.Click
        If listawybranychcheckboxow.Count > 0 Then
            Dim kopia As DataSet = ds.Copy
            For z = 1 To ds.Tables(0).Rows.Count - 1
                For g = 0 To listawybranychcheckboxow.Count - 1
                    Dim biezaca As Double = Replace(kopia.Tables(0).Rows(z)(listawybranychcheckboxow(g).Text), ".", ",")
                    Dim poprzednia As Double = Replace(kopia.Tables(0).Rows(z - 1)(listawybranychcheckboxow(g).Text), ".", ",")
                    ds.Tables(0).Rows(z)(listawybranychcheckboxow(g).Text) = (biezaca - poprzednia) / poprzednia
                Next
            Next
            ds.Tables(0).Rows(0).Delete()
            Dim dt As DataTable = ds.Tables(0)
            DataGridView1.DataSource = Nothing
            DataGridView1.Rows.Clear()
            DataGridView1.DataSource = dt
        End If
    End Sub

    ''' <summary>
    ''' Application.Restart closes this instance and starts a new one, so the loaded table and all
    ''' results are dropped.
    ''' </summary>
    Private Sub RestartAplikacjiToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RestartAplikacjiToolStripMenuItem.Click
        Application.Restart()
    End Sub

    ''' <summary>
    ''' Show opens the Info form without blocking this form.
    ''' </summary>
    Private Sub InformacjeOAplikacjiToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles InformacjeOAplikacjiToolStripMenuItem.Click
        Info.Show()
    End Sub

End Class
