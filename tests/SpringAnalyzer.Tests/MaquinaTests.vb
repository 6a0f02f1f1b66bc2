Imports System.Reflection
Imports System.Threading
Imports SpringAnalyzer

''' <summary>Recording a test and calibrating the load cell, with frames fed to ProcesarDato.</summary>
Public Class MaquinaTests
    ''' <summary>
    ''' The 'P' and 'C' frames of a crosshead at pos mm pressing a spring of tasa kg/mm, with the
    ''' machine's defaults: 150 mm over 1023 counts, 32000 counts at no load, 0.1 kg a count.
    ''' </summary>
    Private Shared Sub Muestra(ByVal pos As Single, Optional ByVal tasa As Single = 2)
        ' Position counts scale pos over 150 mm to 1023; for example 50 mm gives 341.
        Llamar("ProcesarDato", "P", CInt(Math.Round(pos / 150 * 1023)))
        ' Force counts fall from 32000 by tasa × pos / 0.1; for example 50 mm at 2 kg/mm gives
        ' 31000.
        Llamar("ProcesarDato", "C", CInt(Math.Round(32000 - tasa * pos / 0.1)))
    End Sub

    <Fact>
    Public Sub RunRecordsStrokesStopsPast99PercentSavesAndFindsTheRate()
        Limpiar()
        EnUI(Sub() Campo("conectado") = False) ' no machine: the program asks before it starts
        Thread.Sleep(1500) ' a press in the first 1.4 s after the start is ignored
        Dim preguntas As New List(Of String)
        Dim vueltas As String = Nothing
        Dim desde As Date
        EnUI(Sub()
                 ' The scripted steps run in order: Yes to the question, the spring data, three
                 ' strokes, then one last press.
                 Guion(Responder(DialogResult.Yes, preguntas),
                       Con(Of frmData)(Sub(f)
                                           ' The program's default spring: 100 mm, 5 coils of 3 mm wire, 30 % to 70 %.
                                           f.txtTestName.Text = "REC"
                                           f.txtSpringLenght.Text = "100"
                                           f.txtCount.Text = "5"
                                           f.txtWireDiameter.Text = "3"
                                           f.txtStart.Text = "30"
                                           f.txtEnd.Text = "70"
                                           f.cmdEmpezar.PerformClick()
                                       End Sub),
                       Con(Of frmRunning)(Sub(f)
                                              ' Down, up and down again, 0 to 80 mm in 0.5 mm
                                              ' steps.
                                              For Each ida In {True, False, True}
                                                  For k = 0 To 160
                                                      Muestra(If(ida, k, 160 - k) / 2)
                                                  Next
                                              Next
                                              ' desde marks the end of the strokes, and the next
                                              ' step waits 0.6 s past it.
                                              desde = Now
                                          End Sub),
                       Function()
                           If (Now - desde).TotalSeconds < 0.6 Then Return False
                           vueltas = Application.OpenForms.OfType(Of frmRunning).First().txtVuelta.Text
                           ' A press at 90 mm goes beyond the 80 mm of the strokes and ends the
                           ' run.
                           Muestra(90)
                           Return True
                       End Function)
                 Main.mnRun_Click(Nothing, EventArgs.Empty)
             End Sub)
        ' The only question asked was msg(43), the one about starting without a machine.
        Assert.Equal({SpringAnalyzer.modulo.msg(43)}, preguntas)
        Assert.False(SpringAnalyzer.modulo.running)
        ' txtVuelta, read before the last press, counts 2.
        Assert.Equal("2", vueltas)
        Assert.True(IO.File.Exists(IO.Path.Combine(Datos, "REC.spr")))
        ' The rate 2 fed to Muestra comes back as averageK 2.00.
        Assert.Equal("REC 2.00 119.0", EnUI(Function() Main.grd.Item("name", 0).Value & " " & Main.grd.Item("averageK", 0).Value & " " & Main.grd.Item("maxforce", 0).Value))
    End Sub

    <Fact>
    Public Sub LoadCellWizardZeroesCalibratesAgainstTheWeightAndStoresTheFactor()
        Dim factor As String = Nothing
        EnUI(Sub()
                 Guion(Con(Of frmLoadCell)(Sub(f)
                                               For k = 1 To 300
                                                   ' 300 no-load frames at 32000 counts before Zero is
                                                   ' pressed.
                                                   Llamar("ProcesarDato", "C", 32000)
                                               Next
                                               f.btnZero.PerformClick()
                                               For k = 1 To 300
                                                   Llamar("ProcesarDato", "C", 32100) ' 10 kg hanging from the cell
                                               Next
                                               f.btnNext.PerformClick()
                                               f.txtWeight.Text = "10"
                                               ' 100 counts above zero under 10 kg gives 10 / 100 =
                                               ' 0.1 kg per count.
                                               f.btnCalibrate.PerformClick()
                                               factor = f.lblFactor.Text
                                               f.btnOK.PerformClick()
                                           End Sub))
                 Llamar("cmdMenu_9_Click", Nothing, EventArgs.Empty)
             End Sub)
        Assert.Equal("0.100000", factor)
        Assert.Equal(" .1", GetSetting("SpringAnalyzer", "dyno", "scale_ch_cell"))
        ' Both the factor and the zero are stored with a leading space.
        Assert.Equal(" 32000", GetSetting("SpringAnalyzer", "dyno", "zero_cell"))
        ' Escape leaves the wizard without OK, and the live readings end as well.
        EnUI(Sub()
                 Guion(Function()
                           Dim f = Application.OpenForms.OfType(Of frmLoadCell).FirstOrDefault(Function(x) x.Visible)
                           If f Is Nothing Then Return False
                           GetType(frmLoadCell).GetMethod("frmLoadCell_KeyDown", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(f, {f, New KeyEventArgs(Keys.Escape)})
                           Return True
                       End Function)
                 Llamar("cmdMenu_9_Click", Nothing, EventArgs.Empty)
             End Sub)
        ' modulo.test turned False means the live readings stopped.
        Assert.False(modulo.test)
    End Sub
End Class
