' A dialog for entering the parameters of a new spring test, or for editing an existing row of the
' main form's grid; ensayo chooses the mode, and a negative value means a new test. On activation
' it fills its boxes from that grid row or from the shared new_* values. Any edit to length, coil
' count, wire diameter or the percentages recomputes the maximum displacement and the start and
' end positions. The start button writes the values back to the row or to the new_* values, hides
' the form and redraws the main grid. A timer shows live position and force and periodically sends
' "Z" during new-test setup, and closing sends "S" to stop the data.
Option Strict Off
Option Explicit On
Friend Class frmData

    Public Sub New()
        MyBase.New()
        ' This instance becomes the shared default only when DefInstance is building it or when
        ' this form's type declares the program entry point. Otherwise any existing default is
        ' left alone. The empty Catch ignores failures of the entry point lookup.
        If m_vb6FormDefInstance Is Nothing Then
            If m_InitializingDefInstance Then
                m_vb6FormDefInstance = Me
            Else
                Try
                    If System.Reflection.Assembly.GetExecutingAssembly.EntryPoint.DeclaringType Is Me.GetType Then
                        m_vb6FormDefInstance = Me
                    End If
                Catch
                End Try
            End If
        End If
        InitializeComponent()
    End Sub

#Region "Upgrade Support "
	Private Shared m_vb6FormDefInstance As frmData
	Private Shared m_InitializingDefInstance As Boolean
	''' <summary>
	''' The shared instance is created lazily, and a fresh one is made if the previous one was
	''' disposed. The flag raised around the constructor call tells New to store itself. Closing
	''' hides a visible form instead of closing it, so the same instance normally survives between
	''' showings, along with its ensayo and abortar values.
	''' </summary>
	Public Shared Property DefInstance() As frmData
		Get
			If m_vb6FormDefInstance Is Nothing OrElse m_vb6FormDefInstance.IsDisposed Then
				m_InitializingDefInstance = True
				m_vb6FormDefInstance = New frmData()
				m_InitializingDefInstance = False
			End If
			DefInstance = m_vb6FormDefInstance
		End Get
		Set(ByVal value As frmData)
			m_vb6FormDefInstance = Value
		End Set
	End Property
#End Region

    ''' <summary>
    ''' Row index into frmMain's grid. A negative value selects new-test mode everywhere in this
    ''' form.
    ''' </summary>
    Public ensayo As Integer    'numero de ensayo a editar
    ''' <summary>
    ''' Set True on every activation and cleared only by cmdEmpezar_Click, so it stays True when the
    ''' form is dismissed any other way.
    ''' </summary>
    Public abortar As Boolean

    Private Sub frmData_Activated(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Me.Activated
        abortar = True

        ' While cargando is True, ActualizaCalculados returns at once. This stops the TextChanged
        ' events raised by filling the boxes from recomputing on half-loaded values; a single
        ' recalculation runs after the flag is cleared.
        cargando = True


        If (frmMain.DefInstance.grd.Rows.Count > 0) And (ensayo >= 0) Then
            With frmMain.DefInstance.grd.Rows(ensayo)
                txtTestName.Text = .Cells("name").Value
                ' The grid stores comments with "|" in place of line breaks. This restores CRLF
                ' for the multiline box, and the save paths reverse it.
                txtComment.Text = Replace(.Cells("comment").Value, "|", Chr(13) & Chr(10))
                txtSpringLenght.Text = .Cells("spring_len").Value
                txtCount.Text = .Cells("coil_count").Value
                txtWireDiameter.Text = .Cells("wire_dia").Value
                txtStart.Text = .Cells("pct_start").Value
                txtEnd.Text = .Cells("pct_end").Value
                cmdEmpezar.Text = msg(79)
                chkBorrar.Visible = False
                ' Edit mode shows the row's own units on every value label, while new-test mode
                ' below uses str_pos.
                test_units = .Cells("units").Value
                lblUnidad0.Text = test_units
                lblUnidad1.Text = test_units
                lblUnidad2.Text = test_units
                lblUnidad3.Text = test_units
                lblUnidad4.Text = test_units

            End With
        Else
            ' New-test mode restores what was last entered for a new test, which cmdEmpezar_Click
            ' stored in the new_* values.
            chkBorrar.CheckState = single_test
            txtTestName.Text = new_Name
            txtComment.Text = new_comment
            txtSpringLenght.Text = new_springlen
            txtCount.Text = Str(new_coil_count)
            txtWireDiameter.Text = Str(new_wire_dia)
            txtStart.Text = new_pct_start
            txtEnd.Text = new_pct_end
            cmdEmpezar.Text = msg(64)
            chkBorrar.Visible = True
            lblUnidad0.Text = str_pos
            lblUnidad1.Text = str_pos
            lblUnidad2.Text = str_pos
            lblUnidad3.Text = str_pos
            lblUnidad4.Text = str_pos
        End If
        cargando = False
        ActualizaCalculados()
    End Sub

    Private Sub frmData_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        CambiarIdioma(Me)
        Run_mode()
        lblUnidad5.Text = str_pos
        lblForce.Text = str_force
        If ensayo >= 0 Then
            Text = msg(100)
        Else
            ' Setting test True here is a precondition for Run_mode to send anything.
            test = True
            Text = "Enter Data For New Test"
        End If
    End Sub

    Private Sub chkBorrar_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkBorrar.CheckStateChanged
        single_test = chkBorrar.CheckState

    End Sub

    Private Sub txtTestName_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtTestName.Validating
        ' Only an existing row is written back immediately. The name goes into the grid and
        ' GuardarEnsayo(False) runs on validation, without waiting for the start button.
        If ensayo < 0 Then Exit Sub
        With frmMain.DefInstance
            .grd.Rows(ensayo).Cells("name").Value = txtTestName.Text
            .GuardarEnsayo(False)
        End With
    End Sub

    Private Sub txtComment_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtComment.Validating
        If ensayo < 0 Then Exit Sub
        With frmMain.DefInstance
            .grd.Rows(ensayo).Cells("comment").Value = Replace(txtComment.Text, Chr(13) & Chr(10), "|")
            .GuardarEnsayo(False)
        End With
    End Sub

    Private Sub frmData_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        If KeyCode = System.Windows.Forms.Keys.Escape Then
            Me.Close()
        End If
        If KeyCode = System.Windows.Forms.Keys.F5 Then
            ' F5 acts as the start button, and Enter is turned into Tab so it moves to the next
            ' field.
            cmdEmpezar_Click(cmdEmpezar, New System.EventArgs())
        End If
        If KeyCode = System.Windows.Forms.Keys.Enter Then
            System.Windows.Forms.SendKeys.Send(Chr(System.Windows.Forms.Keys.Tab))
        End If
    End Sub

    Private Sub frmData_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        test = False
        Try
            ' Errors from the port write are swallowed, so closing still proceeds when the port is
            ' unavailable.
            com.Write("S") 'cortar envio de datos de fuerza y posición
        Catch ex As Exception

        End Try

        ' A visible form is hidden and the close is cancelled, which keeps the instance undisposed
        ' for DefInstance. A close goes through only when the form is already hidden.
        If Me.Visible Then
            Me.Hide()
            e.Cancel = True
        End If
    End Sub

    Private Sub cmdEmpezar_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdEmpezar.Click
        abortar = False
        Dim r As DataGridViewRow
        With frmMain.DefInstance.grd
            If (.Rows.Count > 0) And (ensayo >= 0) Then
                r = .Rows(ensayo)
                r.Cells("name").Value = txtTestName.Text()
                r.Cells("comment").Value = Replace(txtComment.Text, Chr(13) & Chr(10), "|")
                r.Cells("spring_len").Value = txtSpringLenght.Text
                r.Cells("coil_count").Value = txtCount.Text
                ' Wire diameter and start percentage pass through Val and Str, so the grid gets
                ' normalized number text: Str puts a leading space before positives, and
                ' unparsable text becomes 0. The other fields are copied as typed, and start_pos
                ' and end_pos come from the computed boxes.
                r.Cells("wire_dia").Value = Str(Val(txtWireDiameter.Text))
                r.Cells("pct_start").Value = Str(Val(txtStart.Text))
                r.Cells("start_pos").Value = txtStartPos.Text
                r.Cells("pct_end").Value = txtEnd.Text
                r.Cells("end_pos").Value = txtEndPos.Text
            Else
                new_Name = txtTestName.Text()
                new_comment = txtComment.Text
                ' New-test values are stored as numbers via Val, so "12abc" becomes 12 and empty
                ' text becomes 0.
                new_springlen = Val(txtSpringLenght.Text)
                new_coil_count = Val(txtCount.Text)
                new_wire_dia = Val(txtWireDiameter.Text)
                new_pct_start = Val(txtStart.Text)
                new_start_pos = Val(txtStartPos.Text)
                new_pct_end = Val(txtEnd.Text)
                new_end_pos = Val(txtEndPos.Text)
            End If
            ' Hide does not raise Closing, so no "S" command is sent on this path.
            Me.Hide()
            frmMain.DefInstance.DibujaCuadricula(Nothing, True)
        End With
    End Sub

    Private Sub cmdZero_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdZero.Click
        ' The newest filtered load-cell sample (the last array element) and the current position
        ' become the zero references. At least one sample must exist.
        cell_zero = load_cell_raw_filtered(load_cell_raw_filtered.GetLength(0) - 1)
        position_zero = position
    End Sub

    ' #####################################################################################################
    ' Actualizar posicion y fuerza
    ' #####################################################################################################

    Private h As Integer

    Private Sub tmrRPM_Tick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles tmrRPM.Tick
        txtPosition.Text = redondeo(pos_mm, 1)
        If test_maxdispl <> 0 Then
            ' A percentage of a zero maximum displacement has no meaning, so "---" is shown
            ' instead.
            txtPercent.Text = Format(pos_pct, "0.0")
        Else
            txtPercent.Text = "---"
        End If
        txtForce.Text = redondeo(cell_kg_filtered, 1)

        ' h is reset once it reaches 11, so Run_mode runs once every 11 ticks.
        h = h + 1
        If h > 10 Then
            Run_mode() 'se le envía un caracter cada segundo aproximadamente para que haya comunicación
            h = 0
        End If
    End Sub

    'VER VALOR POSICION Y FUERZA
    Private Sub Run_mode() 'permite ver el precio de resorte aunque no se esté grabando un test
        ' A command is sent only during new-test setup (test True and ensayo negative) with serie
        ' True. Write errors are ignored.
        If test And ensayo < 0 And serie Then
            Try
                com.Write("Z") 'timer n.
            Catch ex As Exception
            End Try
        End If
    End Sub
    ' #####################################################################################################
    ' Actualizar el calculo de los datos calculados. Se pueden utilizar durante el ensayo
    ' para modificarlos si se ven mal
    ' #####################################################################################################

    Private Sub ActualizaCalculados()
        If cargando Then Exit Sub
        ' Maximum displacement is free length minus solid height (coil count × wire diameter),
        ' clamped at zero. For example, length 50 with 10 coils of diameter 2 gives 50 − 20 = 30.
        ' A start of 20% then gives 30 × 20 / 100 = 6.0, and an end of 80% gives 24.0.
        test_maxdispl = Val(txtSpringLenght.Text) - Val(txtCount.Text) * Val(txtWireDiameter.Text)
        If test_maxdispl < 0 Then test_maxdispl = 0
        txtMaxDispl.Text = redondeo(test_maxdispl, 1)
        ' The positions are computed from the rounded txtMaxDispl text rather than from
        ' test_maxdispl, so they use the one-decimal value shown.
        txtStartPos.Text = redondeo(Val(txtMaxDispl.Text) * Val(txtStart.Text) / 100, 1)
        txtEndPos.Text = redondeo(Val(txtMaxDispl.Text) * Val(txtEnd.Text) / 100, 1)
    End Sub

    Private Sub txtCount_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCount.TextChanged
        comprueba_comas(Me.ActiveControl)
        ActualizaCalculados()
    End Sub

    Private Sub txtWireDiameter_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtWireDiameter.TextChanged
        comprueba_comas(Me.ActiveControl)
        ActualizaCalculados()
    End Sub

    Private Sub txtSpringLenght_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSpringLenght.TextChanged
        comprueba_comas(Me.ActiveControl)
        ActualizaCalculados()
    End Sub

    Private Sub txtStart_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtStart.TextChanged
        comprueba_comas(Me.ActiveControl)
        ActualizaCalculados()
    End Sub

    Private Sub txtEnd_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtEnd.TextChanged
        comprueba_comas(Me.ActiveControl)
        ActualizaCalculados()
    End Sub

    Private Sub txtWireDiameter_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtWireDiameter.KeyDown

    End Sub

    Private Sub txtMaxDispl_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtMaxDispl.TextChanged
        ' ActualizaCalculados itself writes txtMaxDispl, so this handler does not call it and no
        ' recursive recalculation is started.
        comprueba_comas(Me.ActiveControl)
    End Sub

End Class
