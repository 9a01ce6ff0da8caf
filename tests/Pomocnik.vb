<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Each test runs on the default instance of Form1, shown as the program shows it, and closes
''' every window at the end.
''' </summary>
Public MustInherit Class TestOkna
    Implements IDisposable

    Protected ReadOnly okno As Form1

    Protected Sub New()
        okno = Global.TimeTradingChecker.My.MyProject.Forms.Form1
        okno.Show()
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Hours 14, 15 and 16; the last row writes its decimal with a dot.
    ''' </summary>
    Protected Shared ReadOnly daneGodzin As String() = {"14:30:00;5;3;1", "14:45:00;4;1;2", "15:30:00;2;6;1", "15:45:00;3;1;0.5", "16:30:00;1;2;4"}

    Protected Shared Function Plik(ByVal nazwa As String, ByVal ParamArray linie() As String) As String
        Dim sciezka As String = IO.Path.Combine(IO.Path.GetTempPath(), nazwa)
        IO.File.WriteAllLines(sciezka, linie)
        Return sciezka
    End Function

    ''' <summary>
    ''' Program → Dodaj dane: a timer types the path into the open file dialog and confirms it.
    ''' </summary>
    Protected Sub Wczytaj(ByVal sciezka As String, ByVal separator As String)
        okno.TextBox1.Text = separator
        Dim zegar As New Timer With {.Interval = 200}
        AddHandler zegar.Tick, Sub()
                                   Dim dialog As Form = Application.OpenForms.Cast(Of Form).LastOrDefault(Function(f) f IsNot okno)
                                   If dialog Is Nothing Then Return
                                   zegar.Stop()
                                   dialog.ActiveControl.Text = sciezka
                                   dialog.AcceptButton.PerformClick()
                               End Sub
        zegar.Start()
        okno.DaneToolStripMenuItem.PerformClick()
        zegar.Dispose()
        Application.DoEvents()
    End Sub

    Protected Shared Sub Zaznacz(ByVal panel As Panel, ByVal kolumna As String, Optional ByVal stan As Boolean = True)
        For Each box As CheckBox In panel.Controls
            If box.Text = kolumna Then box.Checked = stan
        Next
    End Sub

    Protected Shared Function Pole(ByVal panel As Panel, ByVal kolumna As String) As CheckBox
        Return panel.Controls.Cast(Of CheckBox).Single(Function(box) box.Text = kolumna)
    End Function

    ''' <summary>
    ''' Loads the hours file, groups Kolumna1 by its first two characters, types the formula and
    ''' clicks Start.
    ''' </summary>
    Protected Sub Start(ByVal wzor As String, Optional ByVal linie As String() = Nothing)
        Wczytaj(Plik("ttc_godziny.csv", If(linie, daneGodzin)), ";")
        Zaznacz(okno.Panel2, "Kolumna1")
        okno.DoubleTrackBar1.ValueRight = 2
        okno.TextBox2.Text = wzor
        okno.Button2.PerformClick()
    End Sub

    ''' <summary>
    ''' Raises a control's protected event method, as a click the tests cannot make would.
    ''' </summary>
    Protected Shared Sub Wywolaj(ByVal kontrolka As Control, ByVal metoda As String, ByVal argument As EventArgs)
        kontrolka.GetType.GetMethod(metoda, Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(kontrolka, New Object() {argument})
    End Sub

    Protected Function OtworzSzczegoly(ByVal wiersz As Integer) As Form2
        Wywolaj(okno.DataGridView2, "OnCellContentClick", New DataGridViewCellEventArgs(10, wiersz))
        Application.DoEvents()
        Return Application.OpenForms.OfType(Of Form2).Single()
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        For Each inne As Form In Application.OpenForms.Cast(Of Form).ToList
            If inne IsNot okno Then inne.Dispose()
        Next
        Global.TimeTradingChecker.My.MyProject.Forms.Form1 = Nothing
    End Sub
End Class
