' Settings dialog that copies global configuration values into its controls on Load and writes
' them back only when Accept is clicked, so closing by Escape discards edits. The cargando flag
' mutes the COM-port handler while Load fills and preselects the port list, so only a user's
' choice reopens the port. The per-channel colour grid is built the first time the tab changes
' while the form is visible. Editing a colour enables a save button whose routine stores both
' colour columns with SaveSetting, and Accept runs the same routine if edits are pending.
Imports VB = Microsoft.VisualBasic
Imports System.IO.Ports

Friend Class frmConfiguracion
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' True only while Load fills controls, so change handlers can tell programmatic selections
    ''' from user ones.
    ''' </summary>
    Private cargando As Boolean
    Private Sub frmConfiguracion_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Dim a As String
        Dim puertos() As String
        Dim i As Integer, numcom As Integer

        Call CambiarIdioma(Me)
        cargando = True
        txtDyno.Text = dyno_name
        pestaña.SelectedIndex = 0
        pestaña.TabPages.Item(0).Text = msg(5)
        pestaña.TabPages.Item(1).Text = msg(42)
        pestaña.TabPages.Item(2).Text = msg(39)

        puertos = SerialPort.GetPortNames
        For i = 0 To UBound(puertos)
            cmbCOM.Items.Add(puertos(i))
            ' Mid from the fourth character drops the "COM" prefix and Val reads the digits, e.g.
            ' "COM12" gives 12, which is compared with the saved port number.
            numcom = Val(Mid(puertos(i), 4))
            If numcom = puerto Then
                cmbCOM.SelectedIndex = i
            End If
        Next i
       
        ' Dir with a pattern returns the first match, and Dir() with no argument returns the next
        ' one, until it returns an empty string.
        a = Dir(appdir & "\*.lan", 0)
        While a <> ""
            ' Drops the four-character ".lan" extension, e.g. "English.lan" becomes "English".
            a = VB.Left(a, Len(a) - 4)
            cmbIdioma.Items.Add(a)
            a = Dir()
        End While

        Frame1.Text = "SpringAnalyzer-1 V" & version_software
        txtPotentiometer.Text = pot_len
        txtMaxLength.Text = VB.Str(maxLength)
        _optUnidades_0.Checked = (units = 0)
        _optUnidades_1.Checked = (units = 1)
        chkApaisado.CheckState = IIf(apaisado, CheckState.Checked, CheckState.Unchecked)
        chkTable.CheckState = IIf(tabla, CheckState.Checked, CheckState.Unchecked)
        chkprint_colors.CheckState = IIf(color_print, CheckState.Checked, CheckState.Unchecked)

        chkInvert.CheckState = IIf(invert_cell, CheckState.Checked, CheckState.Unchecked)
        txtPosStep.Text = VB.Str(position_step)

        ' IndexOf gives -1 when the saved language has no file, which leaves the combo with no
        ' selection.
        cmbIdioma.SelectedIndex = cmbIdioma.Items.IndexOf(idioma)

        cargando = False
    End Sub

    Private Sub cmdAceptar_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdAceptar.Click
        ' Pending colour edits are saved before closing so they aren't lost.
        If cmdGrabarColor.Enabled Then
            GrabarColor()
        End If
        If txtDyno.Text = "" Then
            txtDyno.Text = "ShockAnalyzer-1"
        End If
        dyno_name = txtDyno.Text
        pot_len = Val(txtPotentiometer.Text)
        ' Dividing by 1023 makes a reading of 1023 correspond to the full pot_len, e.g. 100 gives
        ' about 0.0978 per count; non-numeric text gives Val 0 and a zero scale.
        scale_ch_pos = pot_len / 1023
        idioma = cmbIdioma.Text
        If Me._optUnidades_0.Checked = True Then
            units = 0
        End If
        If Me._optUnidades_1.Checked = True Then
            units = 1
        End If
        apaisado = chkApaisado.CheckState

        tabla = chkTable.CheckState

        color_print = chkprint_colors.CheckState

        maxLength = Val(txtMaxLength.Text)
        ' Empty or non-numeric text gives Val 0, which is raised to 1.
        If maxLength < 1 Then maxLength = 1
        invert_cell = chkInvert.CheckState
        position_step = Val(txtPosStep.Text)
        Me.Close()
    End Sub

    Private Sub frmConfiguracion_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        If KeyCode = System.Windows.Forms.Keys.Escape Then
            Close()
        End If
        If KeyCode = System.Windows.Forms.Keys.Enter Then
            ' Enter acts like Tab and moves focus to the next control.
            SendKeys.Send(vbTab)
        End If
    End Sub

    Private Sub pestaña_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles pestaña.SelectedIndexChanged
        Static PreviousTab As Short = pestaña.SelectedIndex


        ' Load sets SelectedIndex before the form is shown, so the grid isn't built then.
        If Visible = False Then Exit Sub


        ' The grid is built once: eight rows, with column 0 holding the row number and columns 1
        ' and 2 coloured from ColorCanal.
        If grd.Columns.Count = 0 Then
            grd.Columns.Add("n", "Ensayo")
            grd.Columns.Add("1", msg(57))
            grd.Columns.Add("2", "position")
            grd.EditMode = DataGridViewEditMode.EditProgrammatically
            grd.AllowUserToDeleteRows = False
            grd.AllowUserToAddRows = False
            grd.SelectionMode = DataGridViewSelectionMode.CellSelect
            grd.Rows.Add(8)
            Dim i As Short
            For i = 1 To 8
                With grd.Rows(i - 1)
                    .Cells(0).Value = CStr(i)
                    ' Masking with &HFFFFFF keeps only the low three bytes, so FromOle receives a
                    ' plain RGB value.
                    .Cells(1).Style.BackColor = ColorTranslator.FromOle(ColorCanal(i - 1, 0) And &HFFFFFF)
                    .Cells(2).Style.BackColor = ColorTranslator.FromOle(ColorCanal(i - 1, 1) And &HFFFFFF)
                End With
            Next i

        End If
        PreviousTab = pestaña.SelectedIndex
    End Sub

    Private Sub txtMaxLength_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs)
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If

    End Sub

    Private Sub cmdGrabar_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)

        If serie = False Then Exit Sub
        ' The command is sent only when serie is True and the user confirms; a failed write is
        ' ignored and the timer still starts.
        If MsgBox(msg(68), MsgBoxStyle.Exclamation + MsgBoxStyle.YesNo, "PROGRAM UNIT") = MsgBoxResult.No Then Exit Sub
        Try
            com.Write("X")
        Catch ex As Exception

        End Try
        Timer1.Enabled = True


    End Sub

    Private Sub Timer1_Tick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Timer1.Tick
        ' Disabling the timer first makes the completion message appear once per start.
        Timer1.Enabled = False
        Try

        Catch ex As Exception

        End Try
        MsgBox(msg(69), MsgBoxStyle.Information + MsgBoxStyle.OkOnly)
        Exit Sub


    End Sub

    Private Sub cmdGrabarColor_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdGrabarColor.Click
        GrabarColor()
    End Sub
    Private Sub GrabarColor()
        Dim desc As String
        Dim i As Short
        ' Row i of the grid feeds colores(i, 0) and colores(i, 1), saved under keys such as
        ' "color03" and "1color03".
        For i = 0 To UBound(colores) - 1

            colores(i, 0) = ColorTranslator.ToOle(grd.Rows(i).Cells(1).Style.BackColor)
            colores(i, 1) = ColorTranslator.ToOle(grd.Rows(i).Cells(2).Style.BackColor)
            desc = "color" & VB.Format(i, "00")
            SaveSetting("SpringAnalyzer", "color", desc, colores(i, 0))
            SaveSetting("SpringAnalyzer", "color", "1" & desc, colores(i, 1))

        Next i
        cmdGrabarColor.Enabled = False
    End Sub

    Private Sub grd_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grd.CellDoubleClick
        ' Skips the row-number column and the header row, whose index is -1.
        If e.ColumnIndex <= 0 Or e.RowIndex < 0 Then Exit Sub
        Dim cell As DataGridViewCell = grd.Rows(e.RowIndex).Cells(e.ColumnIndex)
        Dim cd As New ColorDialog
        cd.Color = cell.Style.BackColor
        If cd.ShowDialog <> Windows.Forms.DialogResult.OK Then Exit Sub
        cell.Style.BackColor = cd.Color
        ' Deselecting stops the selection highlight from hiding the new colour.
        cell.Selected = False
        cmdGrabarColor.Enabled = True
        cd = Nothing


    End Sub

    Private Sub cmbCOM_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbCOM.SelectedValueChanged
        If cargando Then Exit Sub
        ' Parses the port number as Load does, e.g. "COM3" gives 3, then asks the main form to
        ' open that port.
        puerto = Val(Mid(cmbCOM.SelectedItem, 4))
        frmMain.DefInstance.AbrirPuerto(puerto, False)
    End Sub
End Class
