Imports System.Drawing.Printing
Imports System.Reflection
Imports SpringAnalyzer

''' <summary>The printed page, run through frmImpresora's own PrintPage code onto a bitmap.</summary>
Public Class ImpresionTests
    <Fact>
    Public Sub PageHoldsTheChartAndWithTheNumericTableTheRowsOfTheSelectedTest()
        Limpiar()
        Abrir(EscribirSpr("IMPRESO", 2, 60))
        Dim pagina = Function(numerica As Short) EnUI(Function()
                                                          modulo.tabla = numerica
                                                          Dim f As New frmImpresora
                                                          f.doc.DefaultPageSettings.Landscape = False
                                                          Dim tam = f.doc.DefaultPageSettings.PaperSize
                                                          Dim bmp As New Bitmap(tam.Width, tam.Height)
                                                          Dim g = Graphics.FromImage(bmp)
                                                          g.Clear(Color.White)
                                                          Dim hoja As New Rectangle(0, 0, tam.Width, tam.Height)
                                                          GetType(frmImpresora).GetMethod("doc_PrintPage", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(f, {f.doc, New PrintPageEventArgs(g, hoja, hoja, f.doc.DefaultPageSettings)})
                                                          Dim abajo = CInt(GetType(frmImpresora).GetField("currentY", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(f))
                                                          Return Tuple.Create(bmp, abajo)
                                                      End Function)
        Dim sinTabla = pagina(0)
        Dim conTabla = pagina(1)
        Dim alto = sinTabla.Item1.Height
        ' The chart is drawn with colours halved for the printer: the trace turns from red to brown.
        Assert.True(Pixeles(sinTabla.Item1, Function(c) c.R >= 100 AndAlso c.R <= 200 AndAlso c.G < c.R - 40 AndAlso c.B < c.G) > 100)
        ' Without the table only the machine name is printed, three rows below 6 % of the page.
        Assert.Equal(CInt(alto * 0.06) + 3 * 14, sinTabla.Item2)
        ' With it follow the K-factor table (2 heading rows, the test, 2 blank), the test's table
        ' (3 heading rows) and its rows every position step, 0 to 55 mm: 20 rows in all.
        Assert.Equal(sinTabla.Item2 + 20 * 14, conTabla.Item2)
        modulo.tabla = 0
    End Sub

    <Fact>
    Public Sub PreviewZoomsInAndOutAndTurnsThePage()
        Dim zoom As New List(Of String)
        Dim apaisado = modulo.apaisado
        EnUI(Sub()
                 Guion(Function()
                           ' Activated shows the zoom first.
                           Dim f = Application.OpenForms.OfType(Of frmImpresora).FirstOrDefault(Function(x) x.Visible AndAlso x.lblZoom.Text.EndsWith("%"))
                           If f Is Nothing Then Return False
                           zoom.Add(f.lblZoom.Text)
                           f.cmdZoomMas.PerformClick()
                           zoom.Add(f.lblZoom.Text)
                           f.cmdZoomMenos.PerformClick()
                           zoom.Add(f.lblZoom.Text)
                           f.cmdLandscape.PerformClick()
                           zoom.Add(f.doc.DefaultPageSettings.Landscape.ToString())
                           ' Print, with the print dialog answered, sends the page to the printer, not the preview.
                           Dim pagina As String = Nothing
                           AddHandler f.doc.PrintPage, Sub(s, e) pagina = If(f.doc.PrintController.IsPreview, "preview", "printer")
                           Guion(Function()
                                     Dim d = Application.OpenForms.Cast(Of Form).FirstOrDefault(Function(x) x.Visible AndAlso x.GetType.Name = "DialogForm")
                                     If d Is Nothing Then Return False
                                     d.AcceptButton.PerformClick()
                                     Return True
                                 End Function)
                           f.cmdImprimir.PerformClick()
                           zoom.Add(pagina)
                           f.Close()
                           Return True
                       End Function)
                 Main.mnPreview_Click(Nothing, EventArgs.Empty)
             End Sub)
        Assert.Equal({"90.0%", "180.0%", "90.0%", (apaisado = 0).ToString(), "printer"}, zoom)
        modulo.apaisado = apaisado
    End Sub
End Class
