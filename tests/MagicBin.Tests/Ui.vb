''' <summary>
''' Drives FrmMain as a user does. Each test class gets a new instance per test, and Dispose closes every form it opened.
''' </summary>
<Collection("Ui")>
Public MustInherit Class Ui
    Implements IDisposable

    Protected Const App As String = "MagicBin"
    Protected F As FrmMain
    ''' <summary>The text of each modal window answered by Answer: a message box's message, else the form's name.</summary>
    Protected Shown As New List(Of String)
    Protected ReadOnly Dir As String = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())).FullName

    ''' <summary>Stores the settings that Load reads, then shows a new FrmMain under it-IT.</summary>
    Protected Function Start(Optional size As Integer = 1, Optional fill As Integer = 1, Optional preview As Boolean = False) As FrmMain
        SaveSetting(App, "options", "output", size)
        SaveSetting(App, "options", "fill", fill)
        SaveSetting(App, "options", "autopreview", preview)
        Array.Clear(ROMS, 0, ROMS.Length) ' as a new process has it
        Return Show("it-IT")
    End Function

    Protected Function Show(culture As String) As FrmMain
        Thread.CurrentThread.CurrentCulture = New CultureInfo(culture)
        Thread.CurrentThread.CurrentUICulture = New CultureInfo(culture)
        SaveSetting(App, "options", "language", culture)
        F = New FrmMain
        F.Show()
        Application.DoEvents()
        Return F
    End Function

    ''' <summary>
    ''' Runs act while a timer answers each modal window in turn: a file dialog gets the path typed and Open or Save
    ''' pressed, any other window the button named. A window with no answer left is closed, and recorded.
    ''' </summary>
    Protected Sub Answer(act As Action, ParamArray answers() As String)
        Dim todo As New Queue(Of String)(answers)
        Dim t As New System.Windows.Forms.Timer With {.Interval = 50}
        Shown.Clear()
        AddHandler t.Tick, Sub()
                               For Each w As Form In Application.OpenForms
                                   If Not w.Modal Then Continue For
                                   Dim typed = Controls(w).OfType(Of ComboBox).FirstOrDefault(Function(c) c.DropDownStyle <> ComboBoxStyle.DropDownList)
                                   If typed Is Nothing Then
                                       Dim msg = w.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
                                       Shown.Add(If(msg Is Nothing, w.Name, msg.GetValue(w)))
                                   End If
                                   If todo.Count = 0 Then w.Close() : Exit For
                                   Dim reply = todo.Dequeue()
                                   If typed IsNot Nothing Then typed.Text = reply
                                   Dim names = If(typed Is Nothing, {reply}, {"Open", "Save"})
                                   Controls(w).OfType(Of Button).First(Function(b) names.Contains(b.Text.Replace("&", ""))).PerformClick()
                                   Exit For
                               Next
                           End Sub
        t.Start()
        Try
            act()
        Finally
            t.Dispose()
        End Try
        Assert.Empty(todo)
    End Sub

    Private Shared Function Controls(c As Control) As IEnumerable(Of Control)
        Return c.Controls.Cast(Of Control).SelectMany(Function(x) {x}.Concat(Controls(x)))
    End Function

    ''' <summary>Writes a file of size bytes, each one value, and returns its path.</summary>
    Protected Function Rom(name As String, size As Integer, value As Byte) As String
        Dim p = Path.Combine(Dir, name)
        File.WriteAllBytes(p, Repeat(value, size))
        Return p
    End Function

    Protected Sub Add(ParamArray paths() As String)
        For Each p In paths
            Answer(Sub() F.Tsbt_Add.PerformClick(), p)
        Next
    End Sub

    ''' <summary>Calls one of FrmMain's private handlers, as the event would.</summary>
    Protected Sub Raise(handler As String, sender As Object, e As EventArgs)
        GetType(FrmMain).GetMethod(handler, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(F, {sender, e})
    End Sub

    Protected Sub ClickRow(row As Integer)
        F.Dtgv_ROM.CurrentCell = F.Dtgv_ROM.Rows(row).Cells(1)
        Raise("Dtgv_ROM_CellClick", F.Dtgv_ROM, New DataGridViewCellEventArgs(1, row))
    End Sub

    ''' <summary>A grid's rows, FrmMain's by default, each with its cells joined by "|".</summary>
    Protected Function Rows(Optional grid As DataGridView = Nothing) As String()
        Return If(grid, F.Dtgv_ROM).Rows.Cast(Of DataGridViewRow).Select(Function(r) String.Join("|", r.Cells.Cast(Of DataGridViewCell).Select(Function(c) c.Value))).ToArray()
    End Function

    Protected Function Preview() As FrmPreview
        Return Global.MagicBin.My.MyProject.Forms.FrmPreview
    End Function

    Protected Shared Function Repeat(value As Byte, count As Integer) As Byte()
        Return Enumerable.Repeat(value, count).ToArray()
    End Function

    Protected Function Bytes(slot As Integer, count As Integer) As Byte()
        Return Enumerable.Range(0, count).Select(Function(i) ROMS(slot, i)).ToArray()
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        For Each w In Application.OpenForms.Cast(Of Form).ToList()
            w.Close()
            w.Dispose()
        Next
        Directory.Delete(Dir, True)
    End Sub
End Class

''' <summary>
''' All test classes share one collection, whose fixture is disposed after the last test. Mono's registry writes
''' each SaveSetting back by a timer due 3 s later, and when xunit unloads the tests' AppDomain while the timer
''' thread is busy, the runner deadlocks in Environment.Exit. The fixture waits until those timers have run.
''' </summary>
<CollectionDefinition("Ui")>
Public Class UiCollection
    Implements ICollectionFixture(Of SettingsWritten)
End Class

Public Class SettingsWritten
    Implements IDisposable

    Public Sub Dispose() Implements IDisposable.Dispose
        Thread.Sleep(4000)
    End Sub
End Class
