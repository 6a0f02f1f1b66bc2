''' <summary>The main window's own jobs: data folder, sample markers, column menu, comment cell.</summary>
Public Class PrincipalTests
    <Fact>
    Public Sub ChangeDirectoryMovesTheDataFolderSavesThereAndStoresIt()
        Limpiar()
        Abrir(EscribirSpr("DIRTEST", 2, 40))
        Dim otra = IO.Path.Combine(Carpeta, "otra")
        IO.Directory.CreateDirectory(otra)
        EnUI(Sub()
                 Guion(Function()
                           ' Waits for the folder browser, sets its tree's SelectedPath to the new
                           ' folder through reflection and presses OK.
                           Dim fm = Application.OpenForms.Cast(Of Form).FirstOrDefault(Function(x) x.Visible AndAlso x.Text = "Browse For Folder")
                           If fm Is Nothing Then Return False
                           Dim arbol = fm.Controls.OfType(Of TreeView).First()
                           arbol.GetType.GetProperty("SelectedPath").SetValue(arbol, otra)
                           fm.Controls.OfType(Of Button).First(Function(b) b.Text = "OK").PerformClick()
                           Return True
                       End Function)
                 Main.mnDir_Click(Nothing, EventArgs.Empty)
                 ' Saving after the move puts DIRTEST.spr in the new folder, and GuardarINI stores
                 ' it as main/path.
                 Main.GuardarEnsayo()
                 Main.GuardarINI()
             End Sub)
        Assert.EndsWith(otra, EnUI(Function() Main.Text))
        Assert.True(IO.File.Exists(IO.Path.Combine(otra, "DIRTEST.spr")))
        Assert.Equal(otra, GetSetting("SpringAnalyzer", "main", "path"))
    End Sub

    <Fact>
    Public Sub CtrlZShowsAndHidesTheSampleMarkers()
        Limpiar()
        Abrir(EscribirSpr("PUNTOS", 2, 60))
        Dim trazo = Function(c As Color) c.ToArgb() = Color.FromArgb(255, 50, 0).ToArgb()
        ' Ctrl+Z shows the sample markers, which add trace-coloured pixels, and a second press
        ' hides them again.
        Dim pulsar = Sub() EnUI(Sub() Llamar("frmMain_KeyDown", Main, New KeyEventArgs(Keys.Z Or Keys.Control)))
        Dim sin = EnUI(Function() Pixeles(Main.curva.Image, trazo))
        pulsar()
        Dim con = EnUI(Function() Pixeles(Main.curva.Image, trazo))
        pulsar()
        Assert.True(con > sin, con & " marker pixels against " & sin)
        ' After the second press the count is back to what it was without markers.
        Assert.Equal(sin, EnUI(Function() Pixeles(Main.curva.Image, trazo)))
    End Sub

    <Fact>
    Public Sub RightClickOnAHeaderGivesAColumnMenuThatHidesAndShowsColumns()
        Limpiar()
        Dim menu = EnUI(Function()
                            ' The right click lands 5 pixels inside the header cell of the comment
                            ' column.
                            Dim r = Main.grd.GetCellDisplayRectangle(Main.grd.Columns("comment").Index, -1, True)
                            Llamar("grd_MouseUp", Main.grd, New MouseEventArgs(MouseButtons.Right, 1, r.X + 5, r.Y + 5, 0))
                            ' The column menu is kept in the field columnas, which Campo reads.
                            Return CType(Campo("columnas"), ContextMenuStrip)
                        End Function)
        Dim item = CType(menu.Items("comment"), ToolStripMenuItem)
        Assert.True(item.Checked)
        ' Unticking an item hides its column at once, before the menu closes.
        EnUI(Sub() item.Checked = False)
        Assert.False(EnUI(Function() Main.grd.Columns("comment").Visible))
        EnUI(Sub()
                 item.Checked = True
                 menu.Close()
             End Sub)
        Assert.True(EnUI(Function() Main.grd.Columns("comment").Visible))
    End Sub

    <Fact>
    Public Sub EnteringTheCommentCellKeepsAPendingChangeAndAnotherCellDropsIt()
        Limpiar()
        Abrir(EscribirSpr("NOTA", 2, 40))
        Dim entrar = Function(columna As String) EnUI(Function()
                                                          ' cambios is set before each entry, so the returned
                                                          ' value shows whether grd_CellEnter cleared it: the
                                                          ' comment cell keeps it and the name cell drops it.
                                                          Campo("cambios") = True
                                                          Llamar("grd_CellEnter", Main.grd, New DataGridViewCellEventArgs(Main.grd.Columns(columna).Index, 0))
                                                          Return Campo("cambios")
                                                      End Function)
        Assert.True(entrar("comment"))
        Assert.False(entrar("name"))
    End Sub
End Class
