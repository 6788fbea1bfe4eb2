<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Starts the program once for all tests, as My.Application does, with its settings under a
''' temporary home so that the user's own settings are never touched; then drives it as a user.
''' </summary>
Module App
    Private started As Boolean
    ''' <summary>The main window's title and headers as the start left them.</summary>
    Public StartTitle, StartHeaders As String

    Function Main() As frmMair
        If Not started Then
            Dim home As String = Path.Combine(Path.GetTempPath(), "MoistAir2.Tests")
            If Directory.Exists(home) Then Directory.Delete(home, True)
            Directory.CreateDirectory(home)
            Environment.SetEnvironmentVariable("HOME", home)
            Environment.SetEnvironmentVariable("XDG_DATA_HOME", Path.Combine(home, ".local", "share"))
            Dim f As frmMair = MoistAir2.My.MyProject.Forms.frmMair
            f.Show()
            StartTitle = f.Text
            StartHeaders = String.Join(" ", f.DataGridView1.Columns.Cast(Of DataGridViewColumn).Select(Function(c) c.HeaderText))
            started = True
        End If
        Return MoistAir2.My.MyProject.Forms.frmMair
    End Function

    Function Ccnd() As frmCcnd
        Return MoistAir2.My.MyProject.Forms.frmCcnd
    End Function

    Function Tbl() As frmTbl
        Return MoistAir2.My.MyProject.Forms.frmTbl
    End Function

    ''' <summary>Sets the conditions on frmCcnd (計算環境 > 計算条件) and presses 設定; then special points on an empty grid.</summary>
    Function Fresh(Optional kelvin As Boolean = False, Optional adiabatic As Boolean = False, Optional iceBelowCelsius As Double = 0) As DataGridView
        Dim f As frmMair = Main()
        f.計算条件ToolStripMenuItem.PerformClick()
        Ccnd().rbtnTUnitC.Checked = Not kelvin
        Ccnd().rbtnTUnitK.Checked = kelvin
        Ccnd().rbtnSprung.Checked = Not adiabatic
        Ccnd().rbtnTWB.Checked = adiabatic
        Ccnd().txtTwbi.Text = CStr(iceBelowCelsius + If(kelvin, 273.15, 0))
        Ccnd().txtTdpi.Text = Ccnd().txtTwbi.Text
        Ccnd().btnCcnd.PerformClick()
        f.特定点ToolStripMenuItem.PerformClick()
        f.すべて削除DToolStripMenuItem.PerformClick()
        Return f.DataGridView1
    End Function

    ''' <summary>Types the values into a row's first columns ("" skips a cell), then leaves the row.</summary>
    Sub TypeRow(g As DataGridView, row As Integer, ParamArray values() As String)
        For col As Integer = 0 To values.Length - 1
            If values(col) <> "" Then
                g.CurrentCell = g.Rows(row).Cells(col)
                g.BeginEdit(True)
                g.EditingControl.Text = values(col)
                g.EndEdit()
            End If
        Next
        g.CurrentCell = g.Rows(g.RowCount - 1).Cells(0)
    End Sub

    ''' <summary>Runs the action on the first modal form that opens (a dialog or message box).</summary>
    Sub OnModal(action As Action(Of Form))
        Dim t As New Timer With {.Interval = 100}
        AddHandler t.Tick, Sub()
                               Dim dialog As Form = Application.OpenForms.Cast(Of Form).FirstOrDefault(Function(x) x.Modal)
                               If dialog IsNot Nothing Then
                                   t.Stop()
                                   action(dialog)
                               End If
                           End Sub
        t.Start()
    End Sub

    ''' <summary>Runs the click and gives the caption of the message box it shows, which is closed.</summary>
    Function MessageCaption(click As Action) As String
        Dim caption As String = Nothing
        OnModal(Sub(box)
                    caption = box.Text
                    box.Close()
                End Sub)
        click()
        Return caption
    End Function

    Function Cell(g As DataGridView, row As Integer, col As Integer) As String
        Return Convert.ToString(g.Rows(row).Cells(col).Value)
    End Function
End Module
