' The tests share My.Application, which is one per thread, as the program's main thread has it.
<Assembly: CollectionBehavior(MaxParallelThreads:=1)>

Public Class AppTests

    <Fact>
    Public Sub MainWindowShowsAndChangesSetting()
        Using Window As New MainForm
            Window.Show()
            ' Controls.Find searches nested controls, because the box sits inside the panel rather
            ' than directly on the form.
            Dim Box = CType(Window.Controls.Find("UnitIdBus2Kv", True)(0), NumericUpDown)
            Assert.Equal(My.Settings.UnitIdBus2Kv, CInt(Box.Value))
            ' Raising the value checks that the OnPropertyChanged binding writes into My.Settings
            ' at once.
            Box.Value += 1
            Assert.Equal(CInt(Box.Value), My.Settings.UnitIdBus2Kv)
        End Using
    End Sub

    <Fact>
    Public Sub ChangedSettingIsSavedOnShutdown()
        Dim Value = My.Settings.FirstPollingTime + 1
        My.Settings.FirstPollingTime = Value
        ' OnShutdown is protected, so reflection calls it on My.Application; a new MySettings
        ' instance then reads back what was stored.
        GetType(ApplicationServices.WindowsFormsApplicationBase).GetMethod("OnShutdown", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(My.Application, Nothing)
        Assert.Equal(Value, New My.MySettings().FirstPollingTime)
    End Sub
End Class
