Imports Microsoft.Win32

' The list jobs of the main window on values that each test sets in the registry first.
<Collection("App")>
Public Class ListTests
    Implements IDisposable

    ''' <summary>
    ''' The tests set these keys' values; Clean deletes the six values below from them before and
    ''' after every test.
    ''' </summary>
    Private Const Desktop = "HKEY_CURRENT_USER\Control Panel\Desktop"
    Private Const Crash = "HKEY_LOCAL_MACHINE\System\CurrentControlSet\Control\CrashControl"
    Private Const Memory = "HKEY_LOCAL_MACHINE\System\CurrentControlSet\Control\Session Manager\Memory Management"
    Private ReadOnly fx As AppFixture
    Private ReadOnly m As Main

    Public Sub New(fx As AppFixture)
        Me.fx = fx
        m = fx.Main
        ' Values left behind by an earlier test would change what Analyse reports, so they are
        ' removed first.
        Clean()
        fx.Answers.Clear()
        ' Check all followed by Uncheck all leaves every item unticked, so each test ticks only
        ' the items it names.
        fx.Click(m.llAll)
        fx.Click(m.llNone)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Clean()
    End Sub

    ''' <summary>
    ''' Each entry is a key path and a value name joined by |. The hive is chosen from the path's
    ''' prefix and the subkey is the text after the first backslash, so HKEY_CURRENT_USER\Control
    ''' Panel\Desktop opens Control Panel\Desktop. A missing key is skipped, and DeleteValue with
    ''' False ignores a missing value.
    ''' </summary>
    Private Shared Sub Clean()
        For Each v In {Desktop & "|WaitToKillAppTimeout", Desktop & "|HungAppTimeout", Desktop & "|AutoEndTasks", Crash & "|AutoReboot", Memory & "|ClearPageFileAtShutdown", Memory & "|DisablePagingExecutive"}
            Dim p = v.Split("|"c)
            Dim root = If(p(0).StartsWith("HKEY_CURRENT_USER"), Registry.CurrentUser, Registry.LocalMachine)
            Using k = root.OpenSubKey(p(0).Substring(p(0).IndexOf("\"c) + 1), True)
                If k IsNot Nothing Then k.DeleteValue(p(1), False)
            End Using
        Next
    End Sub

    ''' <summary>
    ''' Finds the row whose Tag dictionary maps item.lang to key; First throws when no row matches.
    ''' </summary>
    Private Function Row(key As String) As ListViewItem
        Return fx.Run(Function() m.ItemList.Items.Cast(Of ListViewItem)().First(Function(i) DirectCast(i.Tag, Dictionary(Of String, String))("item.lang") = key))
    End Function

    Private Sub Tick(ParamArray keys As String())
        For Each k In keys
            Dim r = Row(k)
            fx.Run(Sub() r.Checked = True)
        Next
    End Sub

    ''' <summary>
    ''' Gives the third column's text, the tick, and whether that column has the fixed highlight
    ''' colour, for example No|True|True for an item that still needs a change.
    ''' </summary>
    Private Function State(key As String) As String
        Dim r = Row(key)
        Return fx.Run(Function() r.SubItems(2).Text & "|" & r.Checked & "|" & (r.SubItems(2).ForeColor = Color.FromArgb(243, 82, 37)))
    End Function

    <Fact>
    Public Sub Analyse_marks_the_applied_items_Yes_and_unticks_them_and_the_others_No()
        Registry.SetValue(Desktop, "WaitToKillAppTimeout", "4000")
        Registry.SetValue(Desktop, "HungAppTimeout", "4000")
        Registry.SetValue(Crash, "AutoReboot", 0, RegistryValueKind.DWord)
        Registry.SetValue(Desktop, "AutoEndTasks", "0")
        ' The four items are ticked before Analyse, which then unticks the items it finds already
        ' applied.
        Tick("op.start_shut.hung", "op.stability.bsod", "op.stability.frozen", "op.start_shut.page")
        fx.Click(m.bAnalyse)
        Assert.Equal("Yes|False|False", State("op.start_shut.hung"))
        Assert.Equal("Yes|False|False", State("op.stability.bsod"))
        Assert.Equal("No|True|True", State("op.stability.frozen"))
        Assert.Equal("No|True|True", State("op.start_shut.page"))
        ' The two No rows are the 2 issues in the summary, and Optimize becomes enabled.
        Assert.Equal("Found 2 issues - time spent: 0 seconds|100%|True", fx.Run(Function() m.lSum.Text & "|" & m.lProgText.Text & "|" & m.bOptimize.Enabled))
    End Sub

    <Fact>
    Public Sub F5_and_the_left_menu_run_Analyse_too()
        Tick("op.stability.frozen")
        ' An F5 key-up on the main form runs Analyse, as the No result below shows.
        fx.Run(Sub() AppFixture.Raise(m, "OnKeyUp", New KeyEventArgs(Keys.F5)))
        Assert.Equal("No|True|True", State("op.stability.frozen"))
        ' AutoEndTasks is changed to 1 between the runs, so the Yes proves that the menu entry
        ' analysed again.
        Registry.SetValue(Desktop, "AutoEndTasks", "1")
        fx.Click(m.tsmiAnalyse)
        Assert.Equal("Yes|False|False", State("op.stability.frozen"))
    End Sub

    <Fact>
    Public Sub Analyse_and_Restore_ask_for_a_ticked_item_first()
        ' Summary text and tag before the clicks; neither may change when nothing is ticked.
        Dim summary = fx.Run(Function() m.lSum.Text & m.lSum.Tag?.ToString())
        For Each b In {m.bAnalyse, m.bRestore}
            ' One OK per click closes each warning.
            fx.Answers.Enqueue(DialogResult.OK)
            fx.Click(b)
        Next
        Assert.Equal({"Please tick at least one item first.", "Please tick at least one item first."}, fx.Dialogs.Skip(fx.Dialogs.Count - 2))
        Assert.Equal(summary, fx.Run(Function() m.lSum.Text & m.lSum.Tag?.ToString()))
    End Sub

    <Fact>
    Public Sub Optimize_writes_SZ_as_text_and_DWORD_as_a_number_only_for_items_that_Analyse_marked_No_and_that_it_could_write()
        ' SecurePipeServers is removed so that the remote item's key has to be created, while
        ' CrashControl is made to exist so that the bsod write can succeed.
        Registry.LocalMachine.DeleteSubKeyTree("System\CurrentControlSet\Control\SecurePipeServers", False)
        Registry.LocalMachine.CreateSubKey("System\CurrentControlSet\Control\CrashControl").Close()
        Tick("op.stability.frozen", "op.stability.bsod", "op.stability.remote")
        fx.Click(m.bAnalyse)
        ' page is ticked only after Analyse, so it was never marked No; the asserts below show
        ' that Optimize leaves its value absent and its state Waiting.
        Tick("op.system.page")
        fx.Answers.Enqueue(DialogResult.OK)
        ' Mono keeps HKEY_LOCAL_MACHINE here; the remote item's key cannot be made in a locked folder.
        AppFixture.Locked("/etc/mono/registry/LocalMachine/system/currentcontrolset/control", Sub() fx.Click(m.bOptimize))
        Assert.Equal("Restart the computer for the changes to take effect.", fx.Dialogs.Last())
        ' AutoEndTasks is written as the string 1 and AutoReboot as the DWORD 0, each keeping its
        ' registry kind.
        Assert.Equal("1|String", Registry.GetValue(Desktop, "AutoEndTasks", "") & "|" & Registry.CurrentUser.OpenSubKey("Control Panel\Desktop").GetValueKind("AutoEndTasks").ToString())
        Assert.Equal("0|DWord", Registry.GetValue(Crash, "AutoReboot", "").ToString() & "|" & Registry.LocalMachine.OpenSubKey("System\CurrentControlSet\Control\CrashControl").GetValueKind("AutoReboot").ToString())
        Assert.Equal("", Registry.GetValue(Memory, "DisablePagingExecutive", ""))
        Assert.Equal("Yes|False|False", State("op.stability.frozen"))
        Assert.Equal("Waiting|False|False", State("op.system.page"))
        ' remote stays No and ticked because its write failed, so the summary counts 2 rather than
        ' 3.
        Assert.Equal("No|True|True", State("op.stability.remote"))
        Assert.StartsWith("Optimized 2 issues - time spent: ", fx.Run(Function() m.lSum.Text))
    End Sub

    <Fact>
    Public Sub Restore_writes_the_originals_and_deletes_the_values_that_had_none_after_Yes()
        Registry.SetValue(Desktop, "AutoEndTasks", "1")
        Registry.SetValue(Crash, "AutoReboot", 0, RegistryValueKind.DWord)
        Registry.SetValue(Memory, "ClearPageFileAtShutdown", 1, RegistryValueKind.DWord)
        Registry.SetValue(Desktop, "WaitToKillAppTimeout", "4000")
        Registry.SetValue(Desktop, "HungAppTimeout", "4000")
        Tick("op.stability.frozen", "op.stability.bsod", "op.start_shut.page", "op.start_shut.hung")
        ' Answering No to the left menu's confirmation leaves AutoEndTasks at 1.
        fx.Answers.Enqueue(DialogResult.No)
        fx.Click(m.tsmiRestore)
        Assert.Equal("1", Registry.GetValue(Desktop, "AutoEndTasks", ""))
        fx.Answers.Enqueue(DialogResult.Yes)
        fx.Answers.Enqueue(DialogResult.OK)
        ' The splitter is moved to 64 so the next assert can show that Restore sets it to 115.
        fx.Run(Sub() m.MainSplit.Top = 64)
        fx.Click(m.bRestore)
        Assert.Equal(115, fx.Run(Function() m.MainSplit.Top))
        ' The confirmation is second-to-last, because the last dialog is the one that the queued
        ' OK closes.
        Assert.Equal("Restore the ticked items to their original settings?", fx.Dialogs(fx.Dialogs.Count - 2))
        ' The values that Restore deletes read back as the empty default of GetValue, while
        ' AutoReboot comes back as 1 and ClearPageFileAtShutdown as 0.
        Assert.Equal("", Registry.GetValue(Desktop, "AutoEndTasks", ""))
        Assert.Equal(1, Registry.GetValue(Crash, "AutoReboot", ""))
        Assert.Equal(0, Registry.GetValue(Memory, "ClearPageFileAtShutdown", ""))
        Assert.Equal("|", Registry.GetValue(Desktop, "WaitToKillAppTimeout", "") & "|" & Registry.GetValue(Desktop, "HungAppTimeout", ""))
        Assert.Equal("No|True|True", State("op.stability.frozen"))
        Assert.Equal("No|True|True", State("op.stability.bsod"))
        Assert.Equal("Yes|False|False", State("op.start_shut.page"))
        Assert.Equal("No|True|True", State("op.start_shut.hung"))
        Assert.StartsWith("Restored 4 items - time spent: ", fx.Run(Function() m.lSum.Text))
    End Sub

    <Fact>
    Public Sub Groups_links_and_the_left_menu_tick_and_untick_the_items()
        Dim ticked = Function() fx.Run(Function() m.ItemList.CheckedItems.Count)
        fx.Click(m.llAll)
        Assert.Equal(38, ticked())
        ' Unticking the network group unticks its items: 38 - 30 = 8.
        fx.Run(Sub() m.GroupTree.Nodes("op.network").Checked = False)
        Assert.Equal(30, ticked())
        fx.Click(m.tsmiNone)
        Assert.Equal(0, ticked())
        ' Recommended ticks all 38, the same count as Check all.
        fx.Click(m.llRecom)
        Assert.Equal(38, ticked())
        fx.Click(m.llNone)
        fx.Click(m.tsmiAll)
        Assert.Equal(38, ticked())
        fx.Click(m.tsmiNone)
        fx.Click(m.tsmiRecom)
        Assert.Equal(38, ticked())
    End Sub

    <Fact>
    Public Sub Selecting_a_group_shows_its_description_and_brings_its_first_item_to_the_top()
        ' Selecting the stability group shows its description and selects the top visible item,
        ' which the next assert requires to be the first Stability row.
        fx.Run(Sub() m.GroupTree.SelectedNode = m.GroupTree.Nodes("op.stability"))
        Assert.Equal("Makes the system more stable and easier to recover.|True", fx.Run(Function() m.lDescProg.Text & "|" & m.ItemList.TopItem.Selected))
        Assert.Equal(fx.Run(Function() m.ItemList.Items.Cast(Of ListViewItem)().First(Function(i) i.Text = "Stability")), fx.Run(Function() m.ItemList.TopItem))
        fx.Run(Sub() m.GroupTree.SelectedNode = m.GroupTree.Nodes(0))
    End Sub

    <Fact>
    Public Sub Clicking_a_column_header_sorts_by_it_ascending_then_descending()
        Dim sorted = Function() fx.Run(Function() m.ItemList.Items.Cast(Of ListViewItem)().Select(Function(i) i.SubItems(1).Text).ToList())
        ' Column 1 is Item. The first click sorts ascending by current culture and adds ▲, and the
        ' second sorts descending with ▼. Clicking column 0 then moves the arrow to Type and
        ' clears it from Item.
        fx.Run(Sub() AppFixture.Raise(m.ItemList, "OnColumnClick", New ColumnClickEventArgs(1)))
        Dim items = sorted()
        Assert.Equal(items.OrderBy(Function(s) s, StringComparer.CurrentCulture), items)
        Assert.Equal("Item ▲", fx.Run(Function() m.chItem.Text))
        fx.Run(Sub() AppFixture.Raise(m.ItemList, "OnColumnClick", New ColumnClickEventArgs(1)))
        items = sorted()
        Assert.Equal(items.OrderByDescending(Function(s) s, StringComparer.CurrentCulture), items)
        Assert.Equal("Type|Item ▼", fx.Run(Function() m.chType.Text & "|" & m.chItem.Text))
        fx.Run(Sub() AppFixture.Raise(m.ItemList, "OnColumnClick", New ColumnClickEventArgs(0)))
        Assert.Equal("Type ▲|Item", fx.Run(Function() m.chType.Text & "|" & m.chItem.Text))
    End Sub

    <Fact>
    Public Sub Closing_asks_first_only_while_a_run_is_in_progress()
        ' Raises a user close on the form and returns whether the handler cancelled it.
        Dim close = Function()
                        Dim e As New FormClosingEventArgs(CloseReason.UserClosing, False)
                        fx.Run(Sub() AppFixture.Raise(m, "OnFormClosing", e))
                        Return e.Cancel
                    End Function
        Dim asked = fx.Dialogs.Count
        Assert.False(close())
        Assert.Equal(asked, fx.Dialogs.Count)
        ' Tag A on the Analyse button counts as a task in progress, and resetting it to F at the
        ' end keeps later tests free of it.
        fx.Run(Sub() m.bAnalyse.Tag = "A")
        fx.Answers.Enqueue(DialogResult.No)
        Assert.True(close())
        Assert.Equal("A task is still running. Close the program anyway?", fx.Dialogs.Last())
        fx.Answers.Enqueue(DialogResult.Yes)
        Assert.False(close())
        fx.Run(Sub() m.bAnalyse.Tag = "F")
    End Sub

    <Fact>
    Public Sub The_time_spent_is_worded_in_seconds_then_minutes()
        ' 59 s is still worded in seconds and 1 s in the singular, while 62 s reads as 1 minute
        ' and 90 s as 1.5 minutes.
        Assert.Equal({"0 seconds", "1 second", "59 seconds", "1 minute", "1.5 minutes"}, {0L, 1L, 59L, 62L, 90L}.Select(Function(s) Services.GetTimeWithUnit(s)))
    End Sub
End Class
