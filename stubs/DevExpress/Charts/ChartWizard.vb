' Stand-in for DevExpress XtraCharts Wizard.ChartWizard: a plain WinForms dialog that changes the chart's
' view type and, per series, the argument and value members (and whether labels are shown).

Namespace DevExpress.XtraCharts.Wizard

    Public Class ChartWizard
        Private ReadOnly _Chart As ChartControl
        Public Property Caption As String = "Chart Wizard"

        Public Sub New(chart As ChartControl)
            _Chart = chart
        End Sub

        ''' <summary>Shows the dialog; OK applies the choices to the chart.</summary>
        Public Function ShowDialog() As DialogResult
            ' Only the view type and, per series, the argument member, the first value member and
            ' label visibility can be changed here; the DevExpress Chart Wizard is a multi-page
            ' wizard that also edits appearance, titles, axes, legends and more.
            Dim ser = _Chart.Series.ToList()
            ' Pending choices per series: argument, value, labels.
            Dim args = ser.Select(Function(s) s.ArgumentDataMember).ToArray(), vals = ser.Select(Function(s) s.ValueDataMembers(0)).ToArray()
            Dim labs = ser.Select(Function(s) s.LabelsVisibility = DevExpress.Utils.DefaultBoolean.True).ToArray()
            Using f As New Form With {.Text = Caption, .FormBorderStyle = FormBorderStyle.FixedDialog, .MaximizeBox = False, .MinimizeBox = False,
                                      .StartPosition = FormStartPosition.CenterParent, .ClientSize = New Size(360, 230)}
                Dim y = 12
                Dim add = Function(label As String) As ComboBox
                              f.Controls.Add(New Label With {.Text = label, .Location = New Point(12, y + 3), .AutoSize = True})
                              Dim cb As New ComboBox With {.DropDownStyle = ComboBoxStyle.DropDownList, .Location = New Point(120, y), .Width = 225}
                              f.Controls.Add(cb) : y += 32
                              Return cb
                          End Function
                Dim cbView = add("View type:"), cbSeries = add("Series:"), cbArg = add("Argument:"), cbVal = add("Value:")
                Dim chkLab As New CheckBox With {.Text = "Show labels", .Location = New Point(120, y), .AutoSize = True}
                f.Controls.Add(chkLab)
                cbView.Items.AddRange([Enum].GetNames(GetType(ViewType)))
                cbView.SelectedItem = If(ser.Count > 0, ser(0).ViewType, ViewType.Bar).ToString()
                cbSeries.Items.AddRange(ser.Select(Function(s, i) CObj(If(s.Name <> "", s.Name, "Series " & (i + 1)))).ToArray())
                Dim cur = -1
                Dim save = Sub()
                               If cur < 0 Then Return
                               args(cur) = CStr(cbArg.SelectedItem) : vals(cur) = CStr(cbVal.SelectedItem) : labs(cur) = chkLab.Checked
                           End Sub
                AddHandler cbSeries.SelectedIndexChanged,
                    Sub()
                        save()
                        cur = cbSeries.SelectedIndex
                        Dim fields = New String() {""}
                        Dim list = TryCast(ListBindingHelper.GetList(If(ser(cur).DataSource, _Chart.DataSource)), IList)
                        If list IsNot Nothing Then fields = fields.Concat(ListBindingHelper.GetListItemProperties(list).Cast(Of PropertyDescriptor).Select(Function(p) p.Name)).ToArray()
                        For Each cb In {cbArg, cbVal}
                            cb.Items.Clear() : cb.Items.AddRange(fields)
                        Next
                        cbArg.SelectedItem = args(cur) : cbVal.SelectedItem = vals(cur) : chkLab.Checked = labs(cur)
                    End Sub
                If ser.Count > 0 Then cbSeries.SelectedIndex = 0 Else cbSeries.Enabled = False : cbArg.Enabled = False : cbVal.Enabled = False : chkLab.Enabled = False
                Dim ok As New Button With {.Text = "OK", .DialogResult = DialogResult.OK, .Location = New Point(190, y + 34), .Width = 75}
                Dim cancel As New Button With {.Text = "Cancel", .DialogResult = DialogResult.Cancel, .Location = New Point(270, y + 34), .Width = 75}
                f.Controls.AddRange({ok, cancel})
                f.AcceptButton = ok : f.CancelButton = cancel
                Dim res = f.ShowDialog(_Chart.FindForm())
                If res = DialogResult.OK Then
                    save()
                    Dim vt = CType([Enum].Parse(GetType(ViewType), CStr(cbView.SelectedItem)), ViewType)
                    For i = 0 To ser.Count - 1
                        ser(i).ChangeView(vt)
                        ser(i).ArgumentDataMember = args(i) : ser(i).ValueDataMembers(0) = vals(i)
                        ser(i).LabelsVisibility = If(labs(i), DevExpress.Utils.DefaultBoolean.True, DevExpress.Utils.DefaultBoolean.False)
                    Next
                    _Chart.RefreshData()
                End If
                Return res
            End Using
        End Function
    End Class

End Namespace
