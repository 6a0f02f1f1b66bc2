Imports SpringAnalyzer

''' <summary>Working with tests in the grid: open, save, export, remove, delete, new, edit.</summary>
Public Class EnsayosTests
    ''' <summary>
    ''' Joins the values of the named columns in row i with single spaces, so one comparison checks
    ''' a whole row; CStr turns a Nothing cell into an empty string.
    ''' </summary>
    Private Shared Function Fila(ByVal i As Integer, ByVal ParamArray columnas() As String) As String
        Return EnUI(Function() String.Join(" ", columnas.Select(Function(c) CStr(Main.grd.Item(c, i).Value))))
    End Function

    <Fact>
    Public Sub OpenFillsARowFromHeaderAndSamplesDrawsItAndSkipsOtherFiles()
        Limpiar()
        ' A file that is not a test is opened together with the .spr, so the row count shows that
        ' only the spring file is taken.
        Dim otro = IO.Path.Combine(Datos, "notes.txt")
        IO.File.WriteAllText(otro, "not a test")
        Abrir(EscribirSpr("ABIERTO", 2, 60), otro)
        ' Of the two files only one row results. The values below fit samples 0.5 mm apart: 60 mm
        ' gives a length of 121, and with rate 2 the maximum 119.0 is 2 × 59.5.
        Assert.Equal(1, EnUI(Function() Main.grd.Rows.Count))
        ' The replay stops one sample short of the length, so the maximum is the one before the last.
        Assert.Equal("ABIERTO made by the tests 121 119.0 2.00", Fila(0, "name", "comment", "length", "maxforce", "averageK"))
        ' RGB(255, 50, 0) is test 0's colour, which the configuration test restores at its end;
        ' more than 100 such pixels shows the curve was plotted.
        Assert.True(EnUI(Function() Pixeles(Main.curva.Image, Function(c) c.ToArgb() = Color.FromArgb(255, 50, 0).ToArgb())) > 100)
    End Sub

    <Fact>
    Public Sub SaveWritesHeaderHashAndSamplesThatLoadBackAndExportWritesCsv()
        Limpiar()
        Abrir(EscribirSpr("ORIGEN", 2, 40))
        EnUI(Sub()
                 ' Renaming the row before saving makes both files come out as COPIA, which the
                 ' reads below open.
                 Main.grd.Item("name", 0).Value = "COPIA"
                 Main.GuardarEnsayo()
                 ' The True argument makes GuardarEnsayo export, writing the COPIA.csv checked
                 ' below.
                 Main.GuardarEnsayo(True)
             End Sub)
        Dim spr = IO.File.ReadAllLines(IO.Path.Combine(Datos, "COPIA.spr"))
        ' The file starts with the program name and its date.
        Assert.Equal("SpringAnalyzer OCT-28-2013", spr(0))
        ' A lone # line ends the header; every line after it is a sample.
        Dim marca = Array.IndexOf(spr, "#")
        ' The two header lines just before the marker are length and units.
        Assert.Equal({"length=81", "units=mm"}, spr.Skip(marca - 2).Take(2))
        ' That gives 81 sample lines for 40 mm at 0.5 mm apart.
        Assert.Equal(81, spr.Length - marca - 1)
        ' marca + 3 is the third sample: position 1 mm and, with rate 2, force 2.
        Assert.Equal(" 1, 2", spr(marca + 3))
        Dim csv = IO.File.ReadAllLines(IO.Path.Combine(Datos, "COPIA.csv"))
        ' 79.0 is 2 × 39.5, the sample before the last of 40 mm.
        Assert.Contains("max_force=;79.0", csv)
        Dim cabeza = Array.IndexOf(csv, "Position;Force;")
        ' The CSV has the same third sample under its Position;Force heading, with ; as separator.
        Assert.Equal(" 1 ; 2 ", csv(cabeza + 3))
        Limpiar()
        ' Reopening the saved file from an emptied grid proves that length, maximum and rate read
        ' back unchanged.
        Abrir(IO.Path.Combine(Datos, "COPIA.spr"))
        Assert.Equal("COPIA 81 79.0 2.00", Fila(0, "name", "length", "maxforce", "averageK"))
    End Sub

    <Fact>
    Public Sub RemoveDeleteAndNewKeepRowsAndSamplesInStep()
        Limpiar()
        ' The three files have rates 2, 3 and 4, so each one's samples can be told apart.
        Abrir(EscribirSpr("UNO", 2, 40), EscribirSpr("DOS", 3, 40), EscribirSpr("TRES", 4, 40))
        Dim preguntas As New List(Of String)
        ' estado gives the row names, a slash, then c(2, 1) of each sample array. That is the
        ' force at 1 mm, which equals the file's rate, so it shows whether arrays and rows still
        ' match.
        Dim estado = Function() EnUI(Function() String.Join(" ", Main.grd.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells("name").Value))) & " / " &
                                         String.Join(" ", modulo.ensayos.Cast(Of Single(,)).Select(Function(c) CStr(c(2, 1)))))
        ' A click on the Name header leaves the rows in step with the samples.
        EnUI(Sub() Main.grd.GetType.GetMethod("OnColumnHeaderMouseClick", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(Main.grd,
                     {New DataGridViewCellMouseEventArgs(Main.grd.Columns("name").Index, -1, 5, 5, New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0))}))
        Assert.Equal("UNO DOS TRES / 2 3 4", estado())
        ' UNO's name is the current cell, in edit as a click leaves it, when the popup's Remove is chosen.
        EnUI(Sub()
                 Main.grd.CurrentCell = Main.grd.Item("name", 0)
                 Main.grd.BeginEdit(False)
                 ' The popup handlers act on modulo.num_ensayo, so it is set to row 0 before the
                 ' call.
                 modulo.num_ensayo = 0
                 Llamar("pmRemove_Click", Nothing, EventArgs.Empty)
             End Sub)
        ' Remove takes out the row and its samples together but leaves UNO.spr on disk.
        Assert.Equal("DOS TRES / 3 4", estado())
        Assert.True(IO.File.Exists(IO.Path.Combine(Datos, "UNO.spr")))
        ' DOS is selected and Delete pressed after a redraw, which leaves num_ensayo on TRES.
        EnUI(Sub()
                 Main.grd.CurrentCell = Main.grd.Item("name", 0)
                 Llamar("redibujar")
                 ' The Yes answer is queued before the key press that asks, and each question text
                 ' goes into preguntas.
                 Guion(Responder(DialogResult.Yes, preguntas))
                 Llamar("grd_KeyDown", Main.grd, New KeyEventArgs(Keys.Delete))
             End Sub)
        ' Delete removed the selected DOS, row and file, although num_ensayo pointed at TRES.
        Assert.Equal("TRES / 4", estado())
        Assert.False(IO.File.Exists(IO.Path.Combine(Datos, "DOS.spr")))
        Assert.True(IO.File.Exists(IO.Path.Combine(Datos, "TRES.spr")))
        ' New asks about each changed row by name; No leaves its file alone.
        EnUI(Sub()
                 ' The * in the changed column is what makes New ask about this row.
                 Main.grd.Item("changed", 0).Value = "*"
                 Guion(Responder(DialogResult.No, preguntas))
                 Main.mnNuevo_Click(Nothing, EventArgs.Empty)
             End Sub)
        ' After New both the grid and the sample list are empty.
        Assert.Equal(" / ", estado())
        ' The save question is the English msg(119) template, "Test % has changed. Save it?", with
        ' % replaced by the row name TRES.
        Assert.Equal({modulo.msg(49), "Test TRES has changed. Save it?"}, preguntas)
    End Sub

    <Fact>
    Public Sub EditWritesNameCommentLengthsAndPercentagesBackIntoTheRow()
        Limpiar()
        Abrir(EscribirSpr("EDITAR", 2, 40))
        Dim mostrado As String = Nothing
        EnUI(Sub()
                 ' Percentages typed in the grid, which the last replay has not seen.
                 Main.grd.Item("pct_start", 0).Value = "25"
                 Main.grd.Item("pct_end", 0).Value = "75"
                 ' The step waits until Activated has filled the dialog from the row.
                 Guion(Function() Application.OpenForms.OfType(Of frmData).Any(Function(x) x.txtTestName.Text = "EDITAR"),
                       Con(Of frmData)(Sub(f)
                                           ' Read before any edit, so it holds what Activated took
                                           ' from the grid: 25 and 75.
                                           mostrado = f.txtStart.Text & " " & f.txtEnd.Text
                                           f.txtTestName.Text = "EDITADO"
                                           ' The two-line comment comes back in the row with the
                                           ' line break shown as |.
                                           f.txtComment.Text = "first" & vbCrLf & "second"
                                           f.txtSpringLenght.Text = "120"
                                           f.txtCount.Text = "6"
                                           f.txtWireDiameter.Text = "2.5"
                                           f.txtStart.Text = "20"
                                           f.txtEnd.Text = "80"
                                           f.cmdEmpezar.PerformClick()
                                       End Sub))
                 modulo.num_ensayo = 0
                 Llamar("pmEdit_Click", Nothing, EventArgs.Empty)
             End Sub)
        Assert.Equal("25 75", mostrado)
        ' The positions 21.0 and 84.0 match 20 % and 80 % of 105, which is 120 − 6 × 2.5.
        Assert.Equal("EDITADO first|second 120 6  2.5  20 21.0 80 84.0",
                     Fila(0, "name", "comment", "spring_len", "coil_count", "wire_dia", "pct_start", "start_pos", "pct_end", "end_pos"))
        ' The main window is enabled again once the dialog has closed through cmdEmpezar.
        Assert.True(EnUI(Function() Main.Enabled))
    End Sub

    <Fact>
    Public Sub RegressionLineIsDrawnWhenCheckedAndAnUnseenTestLeavesChartAndScales()
        Limpiar()
        ' One test of 40 mm and one of 80 mm, so hiding the longer one shrinks the position scale.
        Abrir(EscribirSpr("CORTO", 2, 40), EscribirSpr("LARGO", 2, 80))
        ' violeta counts pixels of the regression line; amarillo counts pixels of the colour the
        ' second test is drawn in.
        Dim violeta = Function() EnUI(Function() Pixeles(Main.curva.Image, Function(c) c.ToArgb() = Color.Violet.ToArgb()))
        Dim amarillo = Function() EnUI(Function() Pixeles(Main.curva.Image, Function(c) c.ToArgb() = Color.FromArgb(255, 255, 0).ToArgb()))
        ' No line is drawn while chkLine is unchecked.
        Assert.Equal(0, violeta())
        EnUI(Sub()
                 Main.chkLine.Checked = True
                 ' The chart is redrawn by hand after the checkbox changes.
                 Main.DibujaCuadricula()
             End Sub)
        Assert.True(violeta() > 0)
        Assert.True(amarillo() > 0)
        EnUI(Sub()
                 Main.chkLine.Checked = False
                 ' Unticking see on row 1 hides LARGO from the chart.
                 Main.grd.Item("see", 1).Value = False
                 Llamar("redibujar")
             End Sub)
        Assert.Equal(0, violeta())
        Assert.Equal(0, amarillo())
        ' With only CORTO shown, the position scale ends at 39.5, its last replayed sample.
        Assert.Equal(39.5, EnUI(Function() Main.MAX_POS), 3)
    End Sub

    <Fact>
    Public Sub ConfigurationStoresItsOptionsAndGridAndScalesFollowTheUnits()
        EnUI(Sub()
                 Guion(Con(Of frmConfiguracion)(Sub(f)
                                                    f.txtDyno.Text = "RIG-7"
                                                    f.txtPotentiometer.Text = "100"
                                                    f._optUnidades_1.Checked = True
                                                    f.chkTable.Checked = True
                                                    f.chkApaisado.Checked = False
                                                    f.chkInvert.Checked = True
                                                    f.txtMaxLength.Text = "2000"
                                                    f.txtPosStep.Text = "2.5"
                                                    ' Tab 2 holds the colour grid that the next line
                                                    ' fills as the colour dialog would.
                                                    f.pestaña.SelectedIndex = 2
                                                    ' What the colour dialog leaves after a colour is picked for test 1.
                                                    f.grd.Rows(0).Cells(1).Style.BackColor = Color.FromArgb(1, 2, 3)
                                                    f.cmdGrabarColor.Enabled = True
                                                    f.cmdAceptar.PerformClick()
                                                End Sub))
                 Main.mnConfiguracion_Click(Nothing, EventArgs.Empty)
             End Sub)
        Dim guardado = Function(seccion As String, clave As String) GetSetting("SpringAnalyzer", seccion, clave)
        ' Numbers are stored with a leading space. color00 is 1 + 2 × 256 + 3 × 65536 = 197121,
        ' RGB(1, 2, 3) as one number.
        Assert.Equal({"RIG-7", " 100", " 1", " 1", " 0", " 1", " 2000", " 2.5", "english", "197121"},
                     {guardado("dyno", "machine_name"), guardado("dyno", "pot_len"), guardado("main", "units"), guardado("main", "table"),
                      guardado("main", "landscape"), guardado("main", "invert_cell"), guardado("main", "maxlength"),
                      guardado("main", "position_step"), guardado("main", "language"), guardado("color", "color00")})
        ' Units 1 switch the K-factor heading to Lbs/in.
        Assert.Equal("K factor (Lbs/in)", EnUI(Function() Main.grd.Columns("averageK").HeaderText))
        ' An empty potentiometer length is read as 0, and the form still closes and stores.
        EnUI(Sub()
                 Guion(Con(Of frmConfiguracion)(Sub(f)
                                                    f.txtPotentiometer.Text = ""
                                                    f.cmdAceptar.PerformClick()
                                                End Sub))
                 Main.mnConfiguracion_Click(Nothing, EventArgs.Empty)
             End Sub)
        Assert.Equal(" 0", guardado("dyno", "pot_len"))
        ' The next start reads the machine name back.
        EnUI(Sub()
                 modulo.dyno_name = ""
                 Llamar("CargarINI")
             End Sub)
        Assert.Equal("RIG-7", modulo.dyno_name)
        ' Back to the defaults for the other tests.
        SaveSetting("SpringAnalyzer", "color", "color00", CStr(RGB(255, 50, 0)))
        EnUI(Sub()
                 ' Metric units, a 150 mm potentiometer over 1023 counts and the other defaults
                 ' are restored. They are then stored with GuardarINI, and CargarGrid rebuilds the
                 ' grid headings for Kg/mm.
                 modulo.units = 0
                 modulo.pot_len = 150
                 modulo.scale_ch_pos = 150 / 1023
                 modulo.tabla = 0
                 modulo.apaisado = 1
                 modulo.invert_cell = 0
                 modulo.maxLength = 3100
                 modulo.position_step = 5
                 modulo.CargarColor()
                 modulo.ConstantesEscalas()
                 Main.GuardarINI()
                 Llamar("CargarGrid")
             End Sub)
    End Sub

    <Fact>
    Public Sub ComAutoTriesEachListedPortThenSaysNotDetectedAndAgainStartsOver()
        Dim vistos As New List(Of String)
        ' A search has ended once the status text begins with NOT DETECTED.
        Dim terminado = Function(f As frmAuto) f.lblStatus.Text.StartsWith("NOT DETECTED")
        EnUI(Sub()
                 Guion(Function()
                           Dim f = Application.OpenForms.OfType(Of frmAuto).FirstOrDefault()
                           If f Is Nothing OrElse Not terminado(f) Then Return False
                           ' Each port's result sits in the second column of the list.
                           vistos.AddRange(f.lst.Items.Cast(Of ListViewItem).Select(Function(x) x.SubItems(1).Text))
                           f.btnAgain.PerformClick()
                           ' Straight after Again the status shows the checking text, so the
                           ' search has started over.
                           vistos.Add(f.lblStatus.Text)
                           Return True
                       End Function,
                       Function()
                           ' The second step waits for the rerun to end too, then closes the form.
                           Dim f = Application.OpenForms.OfType(Of frmAuto).First()
                           If Not terminado(f) Then Return False
                           f.btnClose.PerformClick()
                           Return True
                       End Function)
                 Llamar("mnAuto_Click", Nothing, EventArgs.Empty)
             End Sub)
        ' Mono lists serial ports as /dev/tty... names, which give no COM number to open.
        Dim puertos = IO.Ports.SerialPort.GetPortNames().Length
        ' One (failed) for each listed port, then the text seen just after Again.
        Assert.Equal(Enumerable.Repeat("(failed)", puertos).Concat({"Checking COM ports, please wait..."}), vistos)
    End Sub
End Class
