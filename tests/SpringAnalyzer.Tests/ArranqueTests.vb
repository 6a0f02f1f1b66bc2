''' <summary>
''' Checks the program as it starts. The main window must be visible, carry the data folder in its
''' title and list its grid columns in a fixed order. The About box must show name, version and date
''' and close with OK. Reloading the language text must fill menus, grid headers and the message
''' table.
''' </summary>
Public Class ArranqueTests
    <Fact>
    Public Sub MainWindowOpensWithGridColumnsAndDataFolderInTitle()
        Assert.True(EnUI(Function() Main.Visible))
        Assert.Contains(Datos, TituloAlAbrir)
        Assert.Equal("see name comment maxforce averageK spring_len coil_count wire_dia date pct_start start_pos pct_end end_pos preload length units changed",
                     EnUI(Function() String.Join(" ", Main.grd.Columns.Cast(Of DataGridViewColumn).Select(Function(c) c.Name))))
    End Sub

    <Fact>
    Public Sub AboutShowsNameVersionAndDateAndClosesWithOK()
        Dim visto As String = Nothing
        EnUI(Sub()
                 ' OK is clicked inside the scripted step, so mnAcerca_Click can return, and visto
                 ' keeps the labels read while the box was open.
                 Guion(Con(Of SpringAnalyzer.frmAbout)(Sub(f)
                                                           visto = f.lblAplicacion.Text & " " & f.lblVersion.Text
                                                           f.cmdOK.PerformClick()
                                                       End Sub))
                 Main.mnAcerca_Click(Nothing, EventArgs.Empty)
             End Sub)
        Assert.Equal("SpringAnalyzer V0.5  OCT-28-2013", visto)
    End Sub

    <Fact>
    Public Sub EnglishLanFillsMenusGridHeadersAndItsLastLine()
        EnUI(Sub()
                 ' Blanking msg(119) first means the last assertion passes only if CargarIdioma
                 ' fills it in again.
                 SpringAnalyzer.modulo.msg(119) = ""
                 SpringAnalyzer.modulo.CargarIdioma()
             End Sub)
        Assert.Equal("&File", EnUI(Function() Main.mnArchivo.Text))
        Assert.Equal("Name", EnUI(Function() Main.grd.Columns("name").HeaderText))
        Assert.Equal("Test % has changed. Save it?", SpringAnalyzer.modulo.msg(119))
    End Sub
End Class
