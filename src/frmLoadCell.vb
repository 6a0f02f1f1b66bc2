''' <summary>
''' Runs an interactive load-cell calibration. On opening it sets test mode, sends "Z" over the
''' serial link when serie is set, and shows the stored zero, scale factor and reference weight. The
''' zero button records the newest filtered raw reading as cell_zero. Calibrate then derives
''' scale_ch_cell from the reference weight and the current offset from that zero. OK and Escape
''' both clear test mode and send "S", but only OK saves the values.
''' </summary>
Public Class frmLoadCell

    Private Sub frmLoadCell_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        test = True
        If serie Then com.Write("Z")
        ' Val makes a blank or non-numeric stored value show as 0.
        lblZero.Text = Val(GetSetting("springanalyzer", "dyno", "zero_cell", "32600"))
        lblFactor.Text = GetSetting("springanalyzer", "dyno", "scale_ch_cell", "1")
        txtWeight.Text = Val(GetSetting("springanalyzer", "dyno", "cell_ref_weight", "10"))
        chkInvert.Checked = (invert_cell <> 0)
    End Sub
    Private Sub btnZero_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnZero.Click
        ' The last element of load_cell_raw_filtered is taken as the newest filtered reading.
        cell_zero = load_cell_raw_filtered(load_cell_raw_filtered.GetLength(0) - 1)
        lblZero.Text = cell_zero
    End Sub
    Private Sub btnCalibrate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCalibrate.Click
        Dim cell_diff As Integer
        cell_diff = load_cell_raw_filtered(load_cell_raw_filtered.GetLength(0) - 1) - cell_zero
        ' A zero offset gives a factor of 0 rather than a division by zero.
        If cell_diff = 0 Then
            scale_ch_cell = 0
        Else
            ' With a weight of 10, a reading of 33600 and a zero of 32600, the factor is 10 / 1000
            ' = 0.01.
            scale_ch_cell = Val(txtWeight.Text) / cell_diff
        End If
        ' Commas from locale formatting become dots, so the label matches what Str saves.
        lblFactor.Text = Replace(Format$(scale_ch_cell, "0.000000"), ",", ".")
        lblFactor.ForeColor = Color.Black
        On Error GoTo 0
    End Sub
    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        test = False
        If serie Then com.Write("S")
        SaveSetting("SpringAnalyzer", "dyno", "scale_ch_cell", Str(scale_ch_cell))
        SaveSetting("SpringAnalyzer", "dyno", "zero_cell", Str(cell_zero))
        SaveSetting("springanalyzer", "dyno", "cell_ref_weight", txtWeight.Text)
        Me.Close()
    End Sub
    Private Sub Timer1_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        lblLoadCell.Text = Format$(cell_kg_filtered, "0.0")
    End Sub
    Private Sub btnNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNext.Click
        tab.SelectedIndex = 1
    End Sub
    Private Sub frmLoadCell_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        If KeyCode = System.Windows.Forms.Keys.Escape Then
            ' Leaving without OK also ends the live readings, as OK does.
            test = False
            If serie Then com.Write("S")
            Close()
        End If

    End Sub
    Private Sub chkInvert_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkInvert.Click
        invert_cell = IIf(chkInvert.Checked = True, 1, 0)
    End Sub
    Private Sub lblZero_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblZero.Validated
        ' A typed zero replaces one captured by btnZero.
        cell_zero = Val(lblZero.Text)
    End Sub
End Class
