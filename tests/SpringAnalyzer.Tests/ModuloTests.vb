Imports System.Globalization
Imports System.Threading
Imports SpringAnalyzer

''' <summary>The rules in Modulo.vb that the jobs rest on.</summary>
Public Class ModuloTests
    <Fact>
    Public Sub RegresionFitsTheLineLessPreloadAndHandlesEmptyAndFlatRanges()
        modulo.units = 0
        modulo.ConstantesEscalas()
        ' Each canal row is a position and force pair.
        modulo.canal = New Single(,) {{0, 0}, {1, 2}, {2, 4}, {3, 5}, {3, 7}}
        Dim a, b As Single
        modulo.Regresion(0, 3, a, b, 1)
        Assert.Equal({2.0F, 2.0F}, {a, b})
        a = 9 : b = 9
        ' An empty range from 2 to 2 leaves a and b at 9.
        modulo.Regresion(2, 2, a, b, 0)
        Assert.Equal({9.0F, 9.0F}, {a, b})
        ' Both points in range sit at position 3, so the slope is 0 and b is the mean force, (5 +
        ' 7) / 2 = 6.
        modulo.Regresion(3, 5, a, b, 0)
        Assert.Equal({0.0F, 6.0F}, {a, b})
    End Sub

    <Fact>
    Public Sub CalcularSaltoTakesTheStepOfTheSmallestThresholdNotBelowTheValue()
        ' 500 lies on a threshold and still gets 50, while 501 moves up to a step of 100.
        Assert.Equal({50.0F, 50.0F, 100.0F, 5000.0F, 0.001F},
                     {modulo.calcularSalto(300), modulo.calcularSalto(500), modulo.calcularSalto(501), modulo.calcularSalto(40001), modulo.calcularSalto(0.01)})
    End Sub

    <Fact>
    Public Sub RedondeoKeepsAPeriodUnderAnyLocale()
        Dim antes = Thread.CurrentThread.CurrentCulture
        ' es-ES writes decimals with a comma, so the period in the results must come from redondeo
        ' itself.
        Thread.CurrentThread.CurrentCulture = New CultureInfo("es-ES")
        Try
            Assert.Equal({"3.14", "3"}, {modulo.redondeo(3.14159, 2), modulo.redondeo(2.6, 0)})
        Finally
            Thread.CurrentThread.CurrentCulture = antes
        End Try
    End Sub

    <Fact>
    Public Sub ParseSplitsAtTheFirstSeparatorInBothForms()
        Dim s0 = "1;2;3", s1 As String = Nothing
        ' The ByRef form splits at the first ; into a head and the rest; with no separator the
        ' rest is empty.
        modulo.parse(s0, s1, ";")
        Assert.Equal({"1", "2;3"}, {s0, s1})
        s0 = "entero"
        modulo.parse(s0, s1, ";")
        Assert.Equal({"entero", ""}, {s0, s1})
        Dim cadena = "10,20"
        ' The function form returns the head and cuts cadena, so repeated calls walk the list
        ' until it is empty.
        Assert.Equal("10", modulo.parse(cadena, ","))
        Assert.Equal("20", modulo.parse(cadena, ","))
        Assert.Equal("", cadena)
    End Sub

    <Fact>
    Public Sub SiguienteNombreCountsUpATrailingNumberOrStartsOne()
        Dim siguiente = Function(n As String)
                            modulo.new_Name = n
                            modulo.SiguienteNombre()
                            Return modulo.new_Name
                        End Function
        ' 999 widens to 1000, and a name with no trailing number gets 001 added.
        Assert.Equal({"test008", "001", "1000", "abc001"}, {siguiente("test007"), siguiente(""), siguiente("999"), siguiente("abc")})
    End Sub

    <Fact>
    Public Sub ConstantesEscalasSetsUnitsAndLeavesThemForAnUnknownValue()
        modulo.units = 1
        modulo.ConstantesEscalas()
        Assert.Equal("Lbs/in", modulo.str_K)
        ' 0.03937008 is 1 / 25.4, from mm to inches, and 2.2046 turns kg into pounds.
        Assert.Equal(0.03937008F, modulo.coef_pos)
        Assert.Equal(2.2046, modulo.coef_force, 4)
        ' An unknown value leaves the Lbs/in settings from before in place.
        modulo.units = 7
        modulo.ConstantesEscalas()
        Assert.Equal("Lbs/in", modulo.str_K)
        modulo.units = 0
        modulo.ConstantesEscalas()
        Assert.Equal({"Kg/mm", "1"}, {modulo.str_K, CStr(modulo.coef_force)})
    End Sub

    <Fact>
    Public Sub ColorCanalWrapsTestNumbersAndHalvesColoursForPrinting()
        modulo.CargarColor()
        Dim ensayo As Short = 8
        ' Test 8 is given test 0's colour.
        Assert.Equal(CLng(RGB(255, 50, 0)), modulo.ColorCanal(ensayo, 0))
        modulo.imprimiendo = True
        Try
            ' Printing halves each channel: 255 → 127 (&H7F), 50 → 25 (&H19) and 0 stays 0, which
            ' gives &H197F.
            Assert.Equal(&H197FL, modulo.ColorCanal(ensayo, 0))
        Finally
            modulo.imprimiendo = False
        End Try
    End Sub

    <Fact>
    Public Sub SaveWindowStoresPlaceAndSizeThatLoadWindowPutsBack()
        ' A fresh name means no stored place exists yet, so the first LoadWindow returns False.
        Dim f As New Form With {.Name = "ventanaDePrueba" & Guid.NewGuid().ToString("N"), .StartPosition = FormStartPosition.Manual}
        Assert.False(modulo.LoadWindow(f))
        f.SetBounds(12, 34, 456, 321)
        modulo.SaveWindow(f)
        f.SetBounds(0, 0, 200, 200)
        Assert.True(modulo.LoadWindow(f))
        Assert.Equal(New Rectangle(12, 34, 456, 321), f.Bounds)
    End Sub
End Class
