''' <summary>
''' Shows six My.Settings values as labelled NumericUpDown boxes stacked top-down in a docked panel;
''' each box is named after its setting and bound with OnPropertyChanged, so every change writes
''' straight into that setting.
''' </summary>
Public Class MainForm
    Inherits Form

    Public Sub New()
        Dim Panel As New FlowLayoutPanel With {.Dock = DockStyle.Fill, .FlowDirection = FlowDirection.TopDown}
        For Each Setting In {"LastPortSelNdx", "LastBaudRateSelNdx", "LastPollingTimeSelNdx", "FirstPollingTime", "UnitIdBus1Kv", "UnitIdBus2Kv"}
            Dim Box As New NumericUpDown With {.Name = Setting, .Maximum = Integer.MaxValue}
            Box.DataBindings.Add("Value", My.Settings, Setting, False, DataSourceUpdateMode.OnPropertyChanged)
            Panel.Controls.Add(New Label With {.Text = Setting, .AutoSize = True})
            Panel.Controls.Add(Box)
        Next
        Controls.Add(Panel)
    End Sub
End Class
