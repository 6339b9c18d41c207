' Fills the form's group tree and tweak list when the form first shows, and stores with each list
' row the registry data it describes. Six group nodes are added first, and every row then reads
' its group through GroupTree.Nodes(0) to Nodes(5), so the tree has to be filled before any row.
' Each row shows its group text, its own text and two status columns, and its Tag holds a
' Dictionary of untranslated keys plus a "reg_values" string. The string lists one or more
' registry entries, with "*" between entries and "|" between fields. At the end every group is
' checked and the first group is selected and given focus.
#Region "Namespaces"
Imports System.Drawing.Drawing2D
Imports System.Net
Imports ZALVINIA
#End Region

Partial Public Class Main
    Inherits Form

#Region "Form Events"
    ' This Event is called when the form first shows up.
    Private Sub Me_Shown(sender As Object, e As System.EventArgs) Handles Me.Shown
        ' Like with "*Debug" matches only when startPath ends in exactly "Debug". Under the
        ' default binary comparison, a folder ending in "debug" or "DEBUG" does not match, so
        ' errors are suppressed there too.
        If Not startPath Like "*Debug" Then
            ' Once this runs, it covers the whole procedure. Any failing statement after it is
            ' skipped and the next one runs, so one bad row leaves that row partly filled and
            ' loading carries on. In a Debug folder the error is raised instead.
            On Error Resume Next
        End If

        ' Later code reaches each group as GroupTree.Nodes(0) to Nodes(5), so these six must keep
        ' this order. The node Name holds the untranslated key and the Text holds its Nosa
        ' translation; the image index equals the group's position.
        GroupTree.Nodes.Add("op.start_shut", Nosa("op.start_shut"), 0, 0)
        ' The image index given here is the one each row in this group reuses, so rows and nodes
        ' share one image list position: 1 for stability, and so on up to 5.
        GroupTree.Nodes.Add("op.stability", Nosa("op.stability"), 1, 1)
        GroupTree.Nodes.Add("op.system", Nosa("op.system"), 2, 2)
        GroupTree.Nodes.Add("op.ui", Nosa("op.ui"), 3, 3)
        GroupTree.Nodes.Add("op.network", Nosa("op.network"), 4, 4)
        ' The SSD group ends up at position 5. Its rows below use both GroupTree.Nodes(5) and
        ' image index 5, and this line must run before them.
        GroupTree.Nodes.Add("op.ssd", Nosa("op.ssd"), 5, 5)

#Region "Start Shutdown Settings"
        ' The first column is the group's text, made by passing the node's untranslated Name
        ' through Nosa. The second argument is the image index, 0 here, which matches this group's
        ' tree image. Each group section below follows the same pattern with its own index.
        Dim ItemOne As ListViewItem = ItemList.Items.Add(Nosa(GroupTree.Nodes(0).Name), 0)
        ' With this set to False, each sub-item keeps its own colors and font. With True, the
        ' row's style would be applied to every column, and per-column styling would not show.
        ItemOne.UseItemStyleForSubItems = False
        ' Sub-items fill the columns in the order they are added: the setting's text, then the
        ' current status, then the optimum value. Any code that reads a sub-item by position
        ' depends on this order.
        ItemOne.SubItems.Add(Nosa("op.start_shut.hung"))
        ItemOne.SubItems.Add(Nosa("waiting"))
        ItemOne.SubItems.Add(Nosa("yes"))

        ' The Dictionary keeps the untranslated keys behind each displayed column. Code can then
        ' identify a row by key instead of by text that Nosa may have changed. Dictionary.Add
        ' throws on a repeated key, so each key appears once per row.
        Dim D1 As New Dictionary(Of String, String)
        ' The group is stored by node Name, not node Text, so this value stays the same whatever
        ' Nosa returns for the displayed text.
        D1.Add("type.lang", GroupTree.Nodes(0).Name)
        D1.Add("item.lang", "op.start_shut.hung")
        D1.Add("current.lang", "waiting")
        D1.Add("optimum.lang", "yes")
        ' Two entries joined by "*". Splitting on "*" and then on "|" gives five fields for each
        ' entry. For example, the second entry gives "HKEY_CURRENT_USER\Control Panel\Desktop",
        ' "HungAppTimeout", "4000", an empty fourth field and "SZ".
        D1.Add("reg_values", "HKEY_CURRENT_USER\Control Panel\Desktop|WaitToKillAppTimeout|4000||SZ" & "*" & "HKEY_CURRENT_USER\Control Panel\Desktop|HungAppTimeout|4000||SZ")
        ' The row keeps a reference to this Dictionary, so the next row needs a fresh one rather
        ' than a cleared one.
        ItemOne.Tag = D1

        ' ItemOne is reused for each new row. The earlier row is already in ItemList, so
        ' reassigning the variable does not affect that row.
        ItemOne = ItemList.Items.Add(Nosa(GroupTree.Nodes(0).Name), 0)
        ItemOne.UseItemStyleForSubItems = False
        ItemOne.SubItems.Add(Nosa("op.start_shut.sector"))
        ItemOne.SubItems.Add(Nosa("waiting"))
        ItemOne.SubItems.Add(Nosa("yes"))

        ' A new Dictionary is required here. Calling D1.Clear() and refilling it would also empty
        ' the Tag of the previous row, since that Tag points to the same object.
        D1 = New Dictionary(Of String, String)
        D1.Add("type.lang", GroupTree.Nodes(0).Name)
        D1.Add("item.lang", "op.start_shut.sector")
        D1.Add("current.lang", "waiting")
        D1.Add("optimum.lang", "yes")
        ' This entry text is the same as the one for the SSD "op.ssd.defrag" row, so both rows
        ' describe the same registry value.
        D1.Add("reg_values", "HKEY_LOCAL_MACHINE\Software\Microsoft\Dfrg\BootOptimizeFunction|Enable|N||SZ")
        ItemOne.Tag = D1


        ItemOne = ItemList.Items.Add(Nosa(GroupTree.Nodes(0).Name), 0)
        ItemOne.UseItemStyleForSubItems = False
        ItemOne.SubItems.Add(Nosa("op.start_shut.page"))
        ItemOne.SubItems.Add(Nosa("waiting"))
        ItemOne.SubItems.Add(Nosa("yes"))

        D1 = New Dictionary(Of String, String)
        D1.Add("type.lang", GroupTree.Nodes(0).Name)
        D1.Add("item.lang", "op.start_shut.page")
        D1.Add("current.lang", "waiting")
        D1.Add("optimum.lang", "yes")
        ' Here the fourth field is "0" rather than empty, so the fourth field differs from entry
        ' to entry. Code that splits these strings has to accept both an empty value and a number
        ' there.
        D1.Add("reg_values", "HKEY_LOCAL_MACHINE\System\CurrentControlSet\Control\Session Manager\Memory Management|ClearPageFileAtShutdown|0|0|DWORD")
        ItemOne.Tag = D1
#End Region

#Region "Stability Settings"
        ' The stability rows use group 1 for both the Tag and the image. There are six of them,
        ' each built the same way as the start and shutdown rows.
        ItemOne = ItemList.Items.Add(Nosa(GroupTree.Nodes(1).Name), 1)
        ItemOne.UseItemStyleForSubItems = False
        ItemOne.SubItems.Add(Nosa("op.stability.bsod"))
        ItemOne.SubItems.Add(Nosa("waiting"))
        ItemOne.SubItems.Add(Nosa("yes"))

        D1 = New Dictionary(Of String, String)
        D1.Add("type.lang", GroupTree.Nodes(1).Name)
        D1.Add("item.lang", "op.stability.bsod")
        D1.Add("current.lang", "waiting")
        D1.Add("optimum.lang", "yes")
        ' The third and fourth fields differ here ("0" and "1"), while many other entries leave
        ' the fourth field empty.
        D1.Add("reg_values", "HKEY_LOCAL_MACHINE\System\CurrentControlSet\Control\CrashControl|AutoReboot|0|1|DWORD")
        ItemOne.Tag = D1

        ItemOne = ItemList.Items.Add(Nosa(GroupTree.Nodes(1).Name), 1)
        ItemOne.UseItemStyleForSubItems = False
        ItemOne.SubItems.Add(Nosa("op.stability.remote"))
        ItemOne.SubItems.Add(Nosa("waiting"))
        ItemOne.SubItems.Add(Nosa("yes"))

        D1 = New Dictionary(Of String, String)
        D1.Add("type.lang", GroupTree.Nodes(1).Name)
        D1.Add("item.lang", "op.stability.remote")
        D1.Add("current.lang", "waiting")
        D1.Add("optimum.lang", "yes")
        ' The key path contains no "|" or "*", so splitting on those characters keeps the whole
        ' path in the first field. Any new path or value name must avoid both characters for the
        ' same reason.
        D1.Add("reg_values", "HKEY_LOCAL_MACHINE\System\CurrentControlSet\Control\SecurePipeServers\winreg|RemoteRegAccess|0||DWORD")
        ItemOne.Tag = D1

        ItemOne = ItemList.Items.Add(Nosa(GroupTree.Nodes(1).Name), 1)
        ItemOne.UseItemStyleForSubItems = False
        ItemOne.SubItems.Add(Nosa("op.stability.separate"))
        ItemOne.SubItems.Add(Nosa("waiting"))
        ItemOne.SubItems.Add(Nosa("yes"))

        D1 = New Dictionary(Of String, String)
        D1.Add("type.lang", GroupTree.Nodes(1).Name)
        D1.Add("item.lang", "op.stability.separate")
        D1.Add("current.lang", "waiting")
        D1.Add("optimum.lang", "yes")
        ' DWORD entries store their numbers as text inside the string, like "1" and "0" here.
        ' These have to be parsed before any numeric use.
        D1.Add("reg_values", "HKEY_CURRENT_USER\Software\Microsoft\Windows\CurrentVersion\Explorer\Advanced|SeparateProcess|1|0|DWORD")
        ItemOne.Tag = D1

        ItemOne = ItemList.Items.Add(Nosa(GroupTree.Nodes(1).Name), 1)
        ItemOne.UseItemStyleForSubItems = False
        ItemOne.SubItems.Add(Nosa("op.stability.restart"))
        ItemOne.SubItems.Add(Nosa("waiting"))
        ItemOne.SubItems.Add(Nosa("yes"))

        D1 = New Dictionary(Of String, String)
        D1.Add("type.lang", GroupTree.Nodes(1).Name)
        D1.Add("item.lang", "op.stability.restart")
        D1.Add("current.lang", "waiting")
        D1.Add("optimum.lang", "yes")
        D1.Add("reg_values", "HKEY_LOCAL_MACHINE\Software\Microsoft\Windows NT\CurrentVersion\Winlogon|AutoRestartShell|1|1|DWORD")
        ItemOne.Tag = D1

        ItemOne = ItemList.Items.Add(Nosa(GroupTree.Nodes(1).Name), 1)
        ItemOne.UseItemStyleForSubItems = False
        ItemOne.SubItems.Add(Nosa("op.stability.processes"))
        ItemOne.SubItems.Add(Nosa("waiting"))
        ItemOne.SubItems.Add(Nosa("yes"))

        D1 = New Dictionary(Of String, String)
        D1.Add("type.lang", GroupTree.Nodes(1).Name)
        D1.Add("item.lang", "op.stability.processes")
        D1.Add("current.lang", "waiting")
        D1.Add("optimum.lang", "yes")
        ' The fourth field is empty here, so a split on "|" still yields five fields. The fourth
        ' is just an empty string, not a missing element.
        D1.Add("reg_values", "HKEY_CURRENT_USER\Software\Microsoft\Windows\CurrentVersion\Explorer|DesktopProcess|1||DWORD")
        ItemOne.Tag = D1

        ItemOne = ItemList.Items.Add(Nosa(GroupTree.Nodes(1).Name), 1)
        ItemOne.UseItemStyleForSubItems = False
        ItemOne.SubItems.Add(Nosa("op.stability.frozen"))
        ItemOne.SubItems.Add(Nosa("waiting"))
        ItemOne.SubItems.Add(Nosa("yes"))

        D1 = New Dictionary(Of String, String)
        D1.Add("type.lang", GroupTree.Nodes(1).Name)
        D1.Add("item.lang", "op.stability.frozen")
        D1.Add("current.lang", "waiting")
        D1.Add("optimum.lang", "yes")
        ' Like the HungAppTimeout entry, this numeric setting uses the "SZ" type, so its value is
        ' kept as the text "1".
        D1.Add("reg_values", "HKEY_CURRENT_USER\Control Panel\Desktop|AutoEndTasks|1||SZ")
        ItemOne.Tag = D1
#End Region

#Region "System Settings"
        ' The system rows use group 2. There are seven of them, from "op.system.page" to
        ' "op.system.error".
        ItemOne = ItemList.Items.Add(Nosa(GroupTree.Nodes(2).Name), 2)
        ItemOne.UseItemStyleForSubItems = False
        ItemOne.SubItems.Add(Nosa("op.system.page"))
        ItemOne.SubItems.Add(Nosa("waiting"))
        ItemOne.SubItems.Add(Nosa("yes"))

        D1 = New Dictionary(Of String, String)
        D1.Add("type.lang", GroupTree.Nodes(2).Name)
        D1.Add("item.lang", "op.system.page")
        D1.Add("current.lang", "waiting")
        D1.Add("optimum.lang", "yes")
        D1.Add("reg_values", "HKEY_LOCAL_MACHINE\System\CurrentControlSet\Control\Session Manager\Memory Management|DisablePagingExecutive|1|0|DWORD")
        ItemOne.Tag = D1

        ItemOne = ItemList.Items.Add(Nosa(GroupTree.Nodes(2).Name), 2)
        ItemOne.UseItemStyleForSubItems = False
        ItemOne.SubItems.Add(Nosa("op.system.processor"))
        ItemOne.SubItems.Add(Nosa("waiting"))
        ItemOne.SubItems.Add(Nosa("yes"))

        D1 = New Dictionary(Of String, String)
        D1.Add("type.lang", GroupTree.Nodes(2).Name)
        D1.Add("item.lang", "op.system.processor")
        D1.Add("current.lang", "waiting")
        D1.Add("optimum.lang", "yes")
        ' The fields give "38" as the third value and "2" as the fourth, both as decimal text. The
        ' value type is DWORD.
        D1.Add("reg_values", "HKEY_LOCAL_MACHINE\System\CurrentControlSet\Control\PriorityControl|Win32PrioritySeparation|38|2|DWORD")
        ItemOne.Tag = D1

        ItemOne = ItemList.Items.Add(Nosa(GroupTree.Nodes(2).Name), 2)
        ItemOne.UseItemStyleForSubItems = False
        ItemOne.SubItems.Add(Nosa("op.system.autoplay"))
        ItemOne.SubItems.Add(Nosa("waiting"))
        ItemOne.SubItems.Add(Nosa("yes"))

        D1 = New Dictionary(Of String, String)
        D1.Add("type.lang", GroupTree.Nodes(2).Name)
        D1.Add("item.lang", "op.system.autoplay")
        D1.Add("current.lang", "waiting")
        D1.Add("optimum.lang", "yes")
        D1.Add("reg_values", "HKEY_CURRENT_USER\Software\Microsoft\Windows\CurrentVersion\Policies\Explorer|NoDriveTypeAutoRun|221||DWORD")
        ItemOne.Tag = D1

        ItemOne = ItemList.Items.Add(Nosa(GroupTree.Nodes(2).Name), 2)
        ItemOne.UseItemStyleForSubItems = False
        ItemOne.SubItems.Add(Nosa("op.system.io"))
        ItemOne.SubItems.Add(Nosa("waiting"))
        ItemOne.SubItems.Add(Nosa("yes"))

        D1 = New Dictionary(Of String, String)
        D1.Add("type.lang", GroupTree.Nodes(2).Name)
        D1.Add("item.lang", "op.system.io")
        D1.Add("current.lang", "waiting")
        D1.Add("optimum.lang", "yes")
        ' One row can span both hives. The first entry is under HKEY_CURRENT_USER and the second
        ' under HKEY_LOCAL_MACHINE, so any code acting on this row deals with both roots.
        D1.Add("reg_values", "HKEY_CURRENT_USER\Software\Microsoft\Windows\CurrentVersion\Policies\Explorer|NoLowDiskSpaceChecks|1||DWORD" & "*" & "HKEY_LOCAL_MACHINE\System\CurrentControlSet\Control\Session Manager|AutoChkTimeOut|5|8|DWORD")
        ItemOne.Tag = D1

        ItemOne = ItemList.Items.Add(Nosa(GroupTree.Nodes(2).Name), 2)
        ItemOne.UseItemStyleForSubItems = False
        ItemOne.SubItems.Add(Nosa("op.system.memory"))
        ItemOne.SubItems.Add(Nosa("waiting"))
        ItemOne.SubItems.Add(Nosa("yes"))

        D1 = New Dictionary(Of String, String)
        D1.Add("type.lang", GroupTree.Nodes(2).Name)
        D1.Add("item.lang", "op.system.memory")
        D1.Add("current.lang", "waiting")
        D1.Add("optimum.lang", "yes")
        ' 134217728 equals 128 × 1024 × 1024, which is 2^27. That fits within a DWORD's 32-bit
        ' range, so parsing it into a 32-bit integer does not overflow.
        D1.Add("reg_values", "HKEY_LOCAL_MACHINE\System\CurrentControlSet\Control\Session Manager\Memory Management|IoPageLockLimit|134217728||DWORD")
        ItemOne.Tag = D1

        ItemOne = ItemList.Items.Add(Nosa(GroupTree.Nodes(2).Name), 2)
        ItemOne.UseItemStyleForSubItems = False
        ItemOne.SubItems.Add(Nosa("op.system.debug"))
        ItemOne.SubItems.Add(Nosa("waiting"))
        ItemOne.SubItems.Add(Nosa("yes"))

        D1 = New Dictionary(Of String, String)
        D1.Add("type.lang", GroupTree.Nodes(2).Name)
        D1.Add("item.lang", "op.system.debug")
        D1.Add("current.lang", "waiting")
        D1.Add("optimum.lang", "yes")
        D1.Add("reg_values", "HKEY_LOCAL_MACHINE\Software\Microsoft\Windows NT\CurrentVersion\AeDebug|Auto|0||SZ")
        ItemOne.Tag = D1

        ItemOne = ItemList.Items.Add(Nosa(GroupTree.Nodes(2).Name), 2)
        ItemOne.UseItemStyleForSubItems = False
        ItemOne.SubItems.Add(Nosa("op.system.error"))
        ItemOne.SubItems.Add(Nosa("waiting"))
        ItemOne.SubItems.Add(Nosa("yes"))

        D1 = New Dictionary(Of String, String)
        D1.Add("type.lang", GroupTree.Nodes(2).Name)
        D1.Add("item.lang", "op.system.error")
        D1.Add("current.lang", "waiting")
        D1.Add("optimum.lang", "yes")
        ' Both entries share the same key path and differ only in value name. After splitting on
        ' "*", they are two separate entries with their own five fields each.
        D1.Add("reg_values", "HKEY_LOCAL_MACHINE\Software\Microsoft\PCHealth\ErrorReporting|DoReport|0||DWORD" & "*" & "HKEY_LOCAL_MACHINE\Software\Microsoft\PCHealth\ErrorReporting|ShowUI|0||DWORD")
        ItemOne.Tag = D1

#End Region

#Region "UI Settings"
        ' The UI rows use group 3. There are ten of them, the largest section, all built by the
        ' same pattern.
        ItemOne = ItemList.Items.Add(Nosa(GroupTree.Nodes(3).Name), 3)
        ItemOne.UseItemStyleForSubItems = False
        ItemOne.SubItems.Add(Nosa("op.ui.list"))
        ItemOne.SubItems.Add(Nosa("waiting"))
        ItemOne.SubItems.Add(Nosa("yes"))

        D1 = New Dictionary(Of String, String)
        D1.Add("type.lang", GroupTree.Nodes(3).Name)
        D1.Add("item.lang", "op.ui.list")
        D1.Add("current.lang", "waiting")
        D1.Add("optimum.lang", "yes")
        D1.Add("reg_values", "HKEY_CURRENT_USER\Software\Microsoft\Windows\CurrentVersion\Policies\Explorer|NoSimpleNetIDList|1||DWORD")
        ItemOne.Tag = D1

        ItemOne = ItemList.Items.Add(Nosa(GroupTree.Nodes(3).Name), 3)
        ItemOne.UseItemStyleForSubItems = False
        ItemOne.SubItems.Add(Nosa("op.ui.taskbar"))
        ItemOne.SubItems.Add(Nosa("waiting"))
        ItemOne.SubItems.Add(Nosa("yes"))

        D1 = New Dictionary(Of String, String)
        D1.Add("type.lang", GroupTree.Nodes(3).Name)
        D1.Add("item.lang", "op.ui.taskbar")
        D1.Add("current.lang", "waiting")
        D1.Add("optimum.lang", "yes")
        ' This SZ entry stores a number as text: "100" as the third field and "400" as the fourth.
        D1.Add("reg_values", "HKEY_CURRENT_USER\Control Panel\Mouse|MouseHoverTime|100|400|SZ")
        ItemOne.Tag = D1

        ItemOne = ItemList.Items.Add(Nosa(GroupTree.Nodes(3).Name), 3)
        ItemOne.UseItemStyleForSubItems = False
        ItemOne.SubItems.Add(Nosa("op.ui.snap"))
        ItemOne.SubItems.Add(Nosa("waiting"))
        ItemOne.SubItems.Add(Nosa("yes"))

        D1 = New Dictionary(Of String, String)
        D1.Add("type.lang", GroupTree.Nodes(3).Name)
        D1.Add("item.lang", "op.ui.snap")
        D1.Add("current.lang", "waiting")
        D1.Add("optimum.lang", "yes")
        D1.Add("reg_values", "HKEY_CURRENT_USER\Software\Microsoft\Windows\CurrentVersion\Explorer\Advanced|ExtendedUIHoverTime|0||DWORD")
        ItemOne.Tag = D1

        ItemOne = ItemList.Items.Add(Nosa(GroupTree.Nodes(3).Name), 3)
        ItemOne.UseItemStyleForSubItems = False
        ItemOne.SubItems.Add(Nosa("op.ui.menu"))
        ItemOne.SubItems.Add(Nosa("waiting"))
        ItemOne.SubItems.Add(Nosa("yes"))

        D1 = New Dictionary(Of String, String)
        D1.Add("type.lang", GroupTree.Nodes(3).Name)
        D1.Add("item.lang", "op.ui.menu")
        D1.Add("current.lang", "waiting")
        D1.Add("optimum.lang", "yes")
        D1.Add("reg_values", "HKEY_CURRENT_USER\Control Panel\Desktop|MenuShowDelay|0|400|SZ")
        ItemOne.Tag = D1

        ItemOne = ItemList.Items.Add(Nosa(GroupTree.Nodes(3).Name), 3)
        ItemOne.UseItemStyleForSubItems = False
        ItemOne.SubItems.Add(Nosa("op.ui.icon"))
        ItemOne.SubItems.Add(Nosa("waiting"))
        ItemOne.SubItems.Add(Nosa("yes"))

        D1 = New Dictionary(Of String, String)
        D1.Add("type.lang", GroupTree.Nodes(3).Name)
        D1.Add("item.lang", "op.ui.icon")
        D1.Add("current.lang", "waiting")
        D1.Add("optimum.lang", "yes")
        ' The value name "Max Cached Icons" contains spaces. Because fields are split only on "|",
        ' the spaces stay part of the second field.
        D1.Add("reg_values", "HKEY_LOCAL_MACHINE\Software\Microsoft\Windows\CurrentVersion\Explorer|Max Cached Icons|2000||SZ")
        ItemOne.Tag = D1

        ItemOne = ItemList.Items.Add(Nosa(GroupTree.Nodes(3).Name), 3)
        ItemOne.UseItemStyleForSubItems = False
        ItemOne.SubItems.Add(Nosa("op.ui.fore"))
        ItemOne.SubItems.Add(Nosa("waiting"))
        ItemOne.SubItems.Add(Nosa("yes"))

        D1 = New Dictionary(Of String, String)
        D1.Add("type.lang", GroupTree.Nodes(3).Name)
        D1.Add("item.lang", "op.ui.fore")
        D1.Add("current.lang", "waiting")
        D1.Add("optimum.lang", "yes")
        ' The third field is "0" and the fourth is "200000", the largest fourth-field value in
        ' this file.
        D1.Add("reg_values", "HKEY_CURRENT_USER\Control Panel\Desktop|ForegroundLockTimeout|0|200000|DWORD")
        ItemOne.Tag = D1

        ItemOne = ItemList.Items.Add(Nosa(GroupTree.Nodes(3).Name), 3)
        ItemOne.UseItemStyleForSubItems = False
        ItemOne.SubItems.Add(Nosa("op.ui.peek"))
        ItemOne.SubItems.Add(Nosa("waiting"))
        ItemOne.SubItems.Add(Nosa("yes"))

        D1 = New Dictionary(Of String, String)
        D1.Add("type.lang", GroupTree.Nodes(3).Name)
        D1.Add("item.lang", "op.ui.peek")
        D1.Add("current.lang", "waiting")
        D1.Add("optimum.lang", "yes")
        D1.Add("reg_values", "HKEY_CURRENT_USER\Software\Microsoft\Windows\CurrentVersion\Explorer\Advanced|DesktopLivePreviewHoverTime|0||DWORD")
        ItemOne.Tag = D1

        ItemOne = ItemList.Items.Add(Nosa(GroupTree.Nodes(3).Name), 3)
        ItemOne.UseItemStyleForSubItems = False
        ItemOne.SubItems.Add(Nosa("op.ui.win"))
        ItemOne.SubItems.Add(Nosa("waiting"))
        ItemOne.SubItems.Add(Nosa("yes"))

        D1 = New Dictionary(Of String, String)
        D1.Add("type.lang", GroupTree.Nodes(3).Name)
        D1.Add("item.lang", "op.ui.win")
        D1.Add("current.lang", "waiting")
        D1.Add("optimum.lang", "yes")
        ' This is the only entry whose key path ends in WindowMetrics. Its third and fourth fields
        ' are "0" and "1", stored as SZ.
        D1.Add("reg_values", "HKEY_CURRENT_USER\Control Panel\Desktop\WindowMetrics|MinAnimate|0|1|SZ")
        ItemOne.Tag = D1

        ItemOne = ItemList.Items.Add(Nosa(GroupTree.Nodes(3).Name), 3)
        ItemOne.UseItemStyleForSubItems = False
        ItemOne.SubItems.Add(Nosa("op.ui.rect"))
        ItemOne.SubItems.Add(Nosa("waiting"))
        ItemOne.SubItems.Add(Nosa("yes"))

        D1 = New Dictionary(Of String, String)
        D1.Add("type.lang", GroupTree.Nodes(3).Name)
        D1.Add("item.lang", "op.ui.rect")
        D1.Add("current.lang", "waiting")
        D1.Add("optimum.lang", "yes")
        D1.Add("reg_values", "HKEY_CURRENT_USER\Software\Microsoft\Windows\CurrentVersion\Explorer\Advanced|ListviewAlphaSelect|0|1|DWORD")
        ItemOne.Tag = D1

        ItemOne = ItemList.Items.Add(Nosa(GroupTree.Nodes(3).Name), 3)
        ItemOne.UseItemStyleForSubItems = False
        ItemOne.SubItems.Add(Nosa("op.ui.start"))
        ItemOne.SubItems.Add(Nosa("waiting"))
        ItemOne.SubItems.Add(Nosa("yes"))

        D1 = New Dictionary(Of String, String)
        D1.Add("type.lang", GroupTree.Nodes(3).Name)
        D1.Add("item.lang", "op.ui.start")
        D1.Add("current.lang", "waiting")
        D1.Add("optimum.lang", "yes")
        D1.Add("reg_values", "HKEY_CURRENT_USER\Software\Microsoft\Windows\CurrentVersion\Explorer\Advanced|TaskbarAnimations|0|1|DWORD")
        ItemOne.Tag = D1
#End Region

#Region "Network Settings"
        ' The network rows use group 4. There are eight of them, including the two rows with the
        ' most entries.
        ItemOne = ItemList.Items.Add(Nosa(GroupTree.Nodes(4).Name), 4)
        ItemOne.UseItemStyleForSubItems = False
        ItemOne.SubItems.Add(Nosa("op.network.lan"))
        ItemOne.SubItems.Add(Nosa("waiting"))
        ItemOne.SubItems.Add(Nosa("yes"))

        D1 = New Dictionary(Of String, String)
        D1.Add("type.lang", GroupTree.Nodes(4).Name)
        D1.Add("item.lang", "op.network.lan")
        D1.Add("current.lang", "waiting")
        D1.Add("optimum.lang", "yes")
        D1.Add("reg_values", "HKEY_CURRENT_USER\Software\Microsoft\Windows\CurrentVersion\Explorer\Advanced|NoNetCrawling|1||DWORD")
        ItemOne.Tag = D1

        ItemOne = ItemList.Items.Add(Nosa(GroupTree.Nodes(4).Name), 4)
        ItemOne.UseItemStyleForSubItems = False
        ItemOne.SubItems.Add(Nosa("op.network.dns"))
        ItemOne.SubItems.Add(Nosa("waiting"))
        ItemOne.SubItems.Add(Nosa("yes"))

        D1 = New Dictionary(Of String, String)
        D1.Add("type.lang", GroupTree.Nodes(4).Name)
        D1.Add("item.lang", "op.network.dns")
        D1.Add("current.lang", "waiting")
        D1.Add("optimum.lang", "yes")
        ' The " _" line continuations only split one expression over five lines. The result is a
        ' single string of five entries joined by "*", all sharing the same Dnscache parameters
        ' key.
        D1.Add("reg_values", "HKEY_LOCAL_MACHINE\System\CurrentControlSet\Services\Dnscache\Parameters|MaxCacheEntryTTLLimit|10800||DWORD" & "*" & _
                "HKEY_LOCAL_MACHINE\System\CurrentControlSet\Services\Dnscache\Parameters|MaxCacheTTL|10800||DWORD" & "*" & _
                "HKEY_LOCAL_MACHINE\System\CurrentControlSet\Services\Dnscache\Parameters|MaxNegativeCacheTTL|0||DWORD" & "*" & _
                "HKEY_LOCAL_MACHINE\System\CurrentControlSet\Services\Dnscache\Parameters|NegativeSOACacheTime|0||DWORD" & "*" & _
                "HKEY_LOCAL_MACHINE\System\CurrentControlSet\Services\Dnscache\Parameters|NetFailureCacheTime|0||DWORD")
        ItemOne.Tag = D1

        ItemOne = ItemList.Items.Add(Nosa(GroupTree.Nodes(4).Name), 4)
        ItemOne.UseItemStyleForSubItems = False
        ItemOne.SubItems.Add(Nosa("op.network.card"))
        ItemOne.SubItems.Add(Nosa("waiting"))
        ItemOne.SubItems.Add(Nosa("yes"))

        D1 = New Dictionary(Of String, String)
        D1.Add("type.lang", GroupTree.Nodes(4).Name)
        D1.Add("item.lang", "op.network.card")
        D1.Add("current.lang", "waiting")
        D1.Add("optimum.lang", "yes")
        D1.Add("reg_values", "HKEY_LOCAL_MACHINE\System\CurrentControlSet\services\Tcpip\Parameters|MaxConnectionsPerServer|0||DWORD")
        ItemOne.Tag = D1

        ItemOne = ItemList.Items.Add(Nosa(GroupTree.Nodes(4).Name), 4)
        ItemOne.UseItemStyleForSubItems = False
        ItemOne.SubItems.Add(Nosa("op.network.forward"))
        ItemOne.SubItems.Add(Nosa("waiting"))
        ItemOne.SubItems.Add(Nosa("yes"))

        D1 = New Dictionary(Of String, String)
        D1.Add("type.lang", GroupTree.Nodes(4).Name)
        D1.Add("item.lang", "op.network.forward")
        D1.Add("current.lang", "waiting")
        D1.Add("optimum.lang", "yes")
        ' Three entries on the same Tcpip key are joined into one string, so this one row covers
        ' three registry values.
        D1.Add("reg_values", "HKEY_LOCAL_MACHINE\System\CurrentControlSet\services\Tcpip\Parameters|TcpMaxDupAcks|2||DWORD" & "*" & "HKEY_LOCAL_MACHINE\System\CurrentControlSet\services\Tcpip\Parameters|SackOpts|1||DWORD" & "*" & "HKEY_LOCAL_MACHINE\System\CurrentControlSet\services\Tcpip\Parameters|Tcp1323Opts|1||DWORD")
        ItemOne.Tag = D1

        ItemOne = ItemList.Items.Add(Nosa(GroupTree.Nodes(4).Name), 4)
        ItemOne.UseItemStyleForSubItems = False
        ItemOne.SubItems.Add(Nosa("op.network.set"))
        ItemOne.SubItems.Add(Nosa("waiting"))
        ItemOne.SubItems.Add(Nosa("yes"))

        D1 = New Dictionary(Of String, String)
        D1.Add("type.lang", GroupTree.Nodes(4).Name)
        D1.Add("item.lang", "op.network.set")
        D1.Add("current.lang", "waiting")
        D1.Add("optimum.lang", "yes")
        ' Three entries on the LanmanWorkstation key. The third field is "30", "30" and "32", and
        ' the fourth field is empty in each.
        D1.Add("reg_values", "HKEY_LOCAL_MACHINE\System\CurrentControlSet\services\LanmanWorkstation\Parameters|MaxCmds|30||DWORD" & "*" & "HKEY_LOCAL_MACHINE\System\CurrentControlSet\services\LanmanWorkstation\Parameters|MaxThreads|30||DWORD" & "*" & "HKEY_LOCAL_MACHINE\System\CurrentControlSet\services\LanmanWorkstation\Parameters|MaxCollectionCount|32||DWORD")
        ItemOne.Tag = D1

        ItemOne = ItemList.Items.Add(Nosa(GroupTree.Nodes(4).Name), 4)
        ItemOne.UseItemStyleForSubItems = False
        ItemOne.SubItems.Add(Nosa("op.network.name"))
        ItemOne.SubItems.Add(Nosa("waiting"))
        ItemOne.SubItems.Add(Nosa("yes"))

        D1 = New Dictionary(Of String, String)
        D1.Add("type.lang", GroupTree.Nodes(4).Name)
        D1.Add("item.lang", "op.network.name")
        D1.Add("current.lang", "waiting")
        D1.Add("optimum.lang", "yes")
        D1.Add("reg_values", "HKEY_LOCAL_MACHINE\System\CurrentControlSet\services\Tcpip\Parameters|NameSrvQueryTimeout|3000||DWORD")
        ItemOne.Tag = D1

        ItemOne = ItemList.Items.Add(Nosa(GroupTree.Nodes(4).Name), 4)
        ItemOne.UseItemStyleForSubItems = False
        ItemOne.SubItems.Add(Nosa("op.network.tcp"))
        ItemOne.SubItems.Add(Nosa("waiting"))
        ItemOne.SubItems.Add(Nosa("yes"))

        D1 = New Dictionary(Of String, String)
        D1.Add("type.lang", GroupTree.Nodes(4).Name)
        D1.Add("item.lang", "op.network.tcp")
        D1.Add("current.lang", "waiting")
        D1.Add("optimum.lang", "yes")
        ' Two entries that differ only in value name, each with "1" as the third field.
        D1.Add("reg_values", "HKEY_LOCAL_MACHINE\System\CurrentControlSet\Services\Tcpip\Parameters|EnablePMTUBHDetect|1||DWORD" & "*" & "HKEY_LOCAL_MACHINE\System\CurrentControlSet\Services\Tcpip\Parameters|EnablePMTUDiscovery|1||DWORD")
        ItemOne.Tag = D1

        ItemOne = ItemList.Items.Add(Nosa(GroupTree.Nodes(4).Name), 4)
        ItemOne.UseItemStyleForSubItems = False
        ItemOne.SubItems.Add(Nosa("op.network.ttl"))
        ItemOne.SubItems.Add(Nosa("waiting"))
        ItemOne.SubItems.Add(Nosa("yes"))

        D1 = New Dictionary(Of String, String)
        D1.Add("type.lang", GroupTree.Nodes(4).Name)
        D1.Add("item.lang", "op.network.ttl")
        D1.Add("current.lang", "waiting")
        D1.Add("optimum.lang", "yes")
        D1.Add("reg_values", "HKEY_LOCAL_MACHINE\System\CurrentControlSet\Services\Tcpip\Parameters|DefaultTTL|64||DWORD")
        ItemOne.Tag = D1
#End Region

#Region "SSD Settings"
        ' The SSD rows use group 5, the last node, and there are four of them. This first one
        ' repeats the reg_values text of the start and shutdown "op.start_shut.sector" row.
        ItemOne = ItemList.Items.Add(Nosa(GroupTree.Nodes(5).Name), 5)
        ItemOne.UseItemStyleForSubItems = False
        ItemOne.SubItems.Add(Nosa("op.ssd.defrag"))
        ItemOne.SubItems.Add(Nosa("waiting"))
        ItemOne.SubItems.Add(Nosa("yes"))

        D1 = New Dictionary(Of String, String)
        D1.Add("type.lang", GroupTree.Nodes(5).Name)
        D1.Add("item.lang", "op.ssd.defrag")
        D1.Add("current.lang", "waiting")
        D1.Add("optimum.lang", "yes")
        D1.Add("reg_values", "HKEY_LOCAL_MACHINE\Software\Microsoft\Dfrg\BootOptimizeFunction|Enable|N||SZ")
        ItemOne.Tag = D1

        ItemOne = ItemList.Items.Add(Nosa(GroupTree.Nodes(5).Name), 5)
        ItemOne.UseItemStyleForSubItems = False
        ItemOne.SubItems.Add(Nosa("op.ssd.idle"))
        ItemOne.SubItems.Add(Nosa("waiting"))
        ItemOne.SubItems.Add(Nosa("yes"))

        D1 = New Dictionary(Of String, String)
        D1.Add("type.lang", GroupTree.Nodes(5).Name)
        D1.Add("item.lang", "op.ssd.idle")
        D1.Add("current.lang", "waiting")
        D1.Add("optimum.lang", "yes")
        D1.Add("reg_values", "HKEY_LOCAL_MACHINE\Software\Microsoft\Windows\CurrentVersion\OptimalLayout|EnableAutoLayout|0||DWORD")
        ItemOne.Tag = D1
        ' This Add comes right after the previous Tag assignment, with the blank line after it
        ' rather than before. The order of statements is still the same as in the other rows.
        ItemOne = ItemList.Items.Add(Nosa(GroupTree.Nodes(5).Name), 5)

        ItemOne.UseItemStyleForSubItems = False
        ItemOne.SubItems.Add(Nosa("op.ssd.prefetch"))
        ItemOne.SubItems.Add(Nosa("waiting"))
        ItemOne.SubItems.Add(Nosa("yes"))

        D1 = New Dictionary(Of String, String)
        D1.Add("type.lang", GroupTree.Nodes(5).Name)
        D1.Add("item.lang", "op.ssd.prefetch")
        D1.Add("current.lang", "waiting")
        D1.Add("optimum.lang", "yes")
        ' The third field is "0" and the fourth is "3", under the PrefetchParameters subkey of
        ' Memory Management.
        D1.Add("reg_values", "HKEY_LOCAL_MACHINE\System\CurrentControlSet\Control\Session Manager\Memory Management\PrefetchParameters|EnablePrefetcher|0|3|DWORD")
        ItemOne.Tag = D1

        ItemOne = ItemList.Items.Add(Nosa(GroupTree.Nodes(5).Name), 5)
        ItemOne.UseItemStyleForSubItems = False
        ItemOne.SubItems.Add(Nosa("op.ssd.del"))
        ItemOne.SubItems.Add(Nosa("waiting"))
        ItemOne.SubItems.Add(Nosa("yes"))

        D1 = New Dictionary(Of String, String)
        D1.Add("type.lang", GroupTree.Nodes(5).Name)
        D1.Add("item.lang", "op.ssd.del")
        D1.Add("current.lang", "waiting")
        D1.Add("optimum.lang", "yes")
        ' The third and fourth fields are both "0" here.
        D1.Add("reg_values", "HKEY_LOCAL_MACHINE\System\CurrentControlSet\Control\FileSystem|DisableDeleteNotification|0|0|DWORD")
        ItemOne.Tag = D1
#End Region

#Region "Check All Sections"
        ' Checking runs only after all rows exist. Setting TreeNode.Checked raises the tree's
        ' BeforeCheck and AfterCheck events, so any handler for them sees a fully filled list.
        For Each ItemTN As TreeNode In GroupTree.Nodes
            ItemTN.Checked = True
        Next
#End Region

        ' Setting SelectedNode raises the tree's selection events for group 0. Select() then moves
        ' the keyboard focus to the tree, so the first group starts out both highlighted and
        ' focused.
        GroupTree.SelectedNode = GroupTree.Nodes(0)
        GroupTree.Select()
    End Sub
#End Region
End Class
