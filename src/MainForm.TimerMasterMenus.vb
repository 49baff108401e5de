' Keeps the main form's status panel current on every timer tick and, once every 3600 ticks, runs
' a maintenance pass before opening any screen. The pass swaps in new executables found in the
' Updates folder, keeps a .bak copy of each one and relaunches background executables that are not
' running. It also reports this machine's BIOS serial, registry ClientID and OS version through
' clsMaster, and on branch installs it checks posted unlock transfers. The menu handlers each
' check read permission through pc_IsUserValid and then show a VB default form instance, either as
' a maximized MDI child or as a modal dialog.
Imports System.Management

Partial Public Class MainForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' m_intCount is shared across calls and counts ticks; the maintenance section only runs when
    ''' it has reached 3600, and every step in that section has its own Try so one failing step does
    ''' not stop the others.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        Dim clsM As New clsMaster
        Dim clsT As New clsTransaction
        Dim myWD As ManagementClass
        Dim myWMI As ManagementObject
        Dim count As Integer
        ' Static, so the value survives between ticks; it makes sure a repeating status error pops
        ' up one message box rather than one per tick.
        Static blnStatusErrShown As Boolean

        ' Every exception below is caught inside this method, so the Default cursor line at the
        ' end is always reached.
        Me.Cursor = Cursors.WaitCursor
        Try
            ' Runs on every tick. An error shows a message box once, until a refresh succeeds again.
            Call InsertStatusPanel(m_blnLogIN)
            ' Cleared only after a successful refresh, so the next failure is reported again.
            blnStatusErrShown = False
        Catch ex As Exception
            If Not blnStatusErrShown Then
                blnStatusErrShown = True
                MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            End If
        End Try

        ' Uses >= rather than =, so a counter that starts at or has passed 3600 still triggers the
        ' pass instead of skipping it.
        If m_intCount >= 3600 Then
            'QuadeToLauncher - START Downgrade Feature
            Try
                ' Launcher swap: both files must exist, the new build in Updates and the current
                ' one in the base folder. And evaluates both File.Exists calls, which is harmless
                ' here.
                If System.IO.File.Exists(AppDomain.CurrentDomain.BaseDirectory & "Updates\QuadeToLauncher.exe") And _
                    System.IO.File.Exists(AppDomain.CurrentDomain.BaseDirectory & "QuadeToLauncher.exe") Then

                    ' MoveFile without an overwrite flag throws if the target exists, so the old
                    ' backup has to go first.
                    If System.IO.File.Exists(AppDomain.CurrentDomain.BaseDirectory & "QuadeToLauncher.exe.bak") = True Then
                        My.Computer.FileSystem.DeleteFile(AppDomain.CurrentDomain.BaseDirectory & "QuadeToLauncher.exe.bak")
                    End If

                    ' The new build becomes the .bak file rather than the live file; the restore
                    ' block further down copies it into place.
                    My.Computer.FileSystem.MoveFile(AppDomain.CurrentDomain.BaseDirectory & "Updates\QuadeToLauncher.exe", _
                                                    AppDomain.CurrentDomain.BaseDirectory & "QuadeToLauncher.exe.bak")
                    ' Trace: after this line the live file is missing and .bak holds the new
                    ' build. The next block is skipped because the live file is missing. The block
                    ' after it copies .bak over, so both files end up as the new build.
                    My.Computer.FileSystem.DeleteFile(AppDomain.CurrentDomain.BaseDirectory & "QuadeToLauncher.exe")
                End If
            Catch
            End Try
            Try
                ' With no pending update, this keeps a backup of the live file whenever none
                ' exists yet.
                If System.IO.File.Exists(AppDomain.CurrentDomain.BaseDirectory & "QuadeToLauncher.exe") And _
                    System.IO.File.Exists(AppDomain.CurrentDomain.BaseDirectory & "QuadeToLauncher.exe.bak") = False Then
                    My.Computer.FileSystem.CopyFile(AppDomain.CurrentDomain.BaseDirectory & "QuadeToLauncher.exe", _
                                                    AppDomain.CurrentDomain.BaseDirectory & "QuadeToLauncher.exe.bak")
                End If
            Catch
            End Try
            Try
                ' Restores the live file from the backup when it is missing. This is also the
                ' second half of the swap above, so these three blocks must stay in this order.
                If System.IO.File.Exists(AppDomain.CurrentDomain.BaseDirectory & "QuadeToLauncher.exe.bak") And _
                    System.IO.File.Exists(AppDomain.CurrentDomain.BaseDirectory & "QuadeToLauncher.exe") = False Then
                    My.Computer.FileSystem.CopyFile(AppDomain.CurrentDomain.BaseDirectory & "QuadeToLauncher.exe.bak", _
                                                    AppDomain.CurrentDomain.BaseDirectory & "QuadeToLauncher.exe")
                End If
            Catch
            End Try
            'QuadeToLauncher - END
            'QuadeToUpdater - START Downgrade Feature
            Try
                ' Updater swap: the same move-to-.bak-then-restore sequence as the launcher. Here
                ' the running processes are stopped first, because the live file is deleted
                ' further down.
                If System.IO.File.Exists(AppDomain.CurrentDomain.BaseDirectory & "Updates\QuadeToUpdater.exe") And _
                    System.IO.File.Exists(AppDomain.CurrentDomain.BaseDirectory & "QuadeToUpdater.exe") Then
                    ' A running exe cannot be deleted or replaced, so every process with this name
                    ' is killed first. Kill returns at once, so each one is waited for.
                    Dim _MyProcess() As Process = System.Diagnostics.Process.GetProcessesByName("QuadeToUpdater")
                    'Kill QuadeToUpdater.exe process.
                    For i As Integer = 0 To _MyProcess.Length - 1
                        _MyProcess(i).Kill()
                        _MyProcess(i).WaitForExit()
                    Next
                    ' The backup must be gone before MoveFile, for the same reason as in the
                    ' launcher block.
                    If System.IO.File.Exists(AppDomain.CurrentDomain.BaseDirectory & "QuadeToUpdater.exe.bak") = True Then
                        My.Computer.FileSystem.DeleteFile(AppDomain.CurrentDomain.BaseDirectory & "QuadeToUpdater.exe.bak")
                    End If

                    My.Computer.FileSystem.MoveFile(AppDomain.CurrentDomain.BaseDirectory & "Updates\QuadeToUpdater.exe", _
                                                    AppDomain.CurrentDomain.BaseDirectory & "QuadeToUpdater.exe.bak")
                    ' The live file is removed here; the restore block below copies it back from
                    ' the new .bak.
                    My.Computer.FileSystem.DeleteFile(AppDomain.CurrentDomain.BaseDirectory & "QuadeToUpdater.exe")
                End If
            Catch
            End Try
            Try
                If System.IO.File.Exists(AppDomain.CurrentDomain.BaseDirectory & "QuadeToUpdater.exe") And _
                    System.IO.File.Exists(AppDomain.CurrentDomain.BaseDirectory & "QuadeToUpdater.exe.bak") = False Then
                    My.Computer.FileSystem.CopyFile(AppDomain.CurrentDomain.BaseDirectory & "QuadeToUpdater.exe", _
                                                    AppDomain.CurrentDomain.BaseDirectory & "QuadeToUpdater.exe.bak")
                End If
            Catch
            End Try
            Try
                If System.IO.File.Exists(AppDomain.CurrentDomain.BaseDirectory & "QuadeToUpdater.exe.bak") And _
                    System.IO.File.Exists(AppDomain.CurrentDomain.BaseDirectory & "QuadeToUpdater.exe") = False Then
                    My.Computer.FileSystem.CopyFile(AppDomain.CurrentDomain.BaseDirectory & "QuadeToUpdater.exe.bak", _
                                                    AppDomain.CurrentDomain.BaseDirectory & "QuadeToUpdater.exe")
                End If
            Catch
            End Try
            Try
                ' After any swap or restore, the updater is started again if its file exists and
                ' no process of that name is running, so it also comes back if it was closed by
                ' other means.
                If System.IO.File.Exists(AppDomain.CurrentDomain.BaseDirectory & "QuadeToUpdater.exe") Then
                    Dim _MyProcess() As Process = System.Diagnostics.Process.GetProcessesByName("QuadeToUpdater")
                    ' GetProcessesByName matches by process name only, so a process with the same
                    ' name started from another folder also counts as running and stops the
                    ' relaunch.
                    If _MyProcess.Length = 0 Then
                        Dim pInfo As New ProcessStartInfo
                        Dim exeProc As New Process
                        With pInfo
                            ' With UseShellExecute, the exe is started through the Windows shell
                            ' as its own process, not attached to this form.
                            .UseShellExecute = True
                            .FileName = AppDomain.CurrentDomain.BaseDirectory & "QuadeToUpdater.exe"
                            .WindowStyle = ProcessWindowStyle.Normal
                        End With
                        exeProc = Process.Start(pInfo)
                    End If
                End If
            Catch
            End Try
            'QuadeToUpdater - END
            'ImExStore - START Downgrade Feature
            Try
                ' ImExStore swap: unlike the other two, the new build is moved straight into the
                ' live path and the .bak is rebuilt afterwards.
                If System.IO.File.Exists(AppDomain.CurrentDomain.BaseDirectory & "Updates\ImExStore.exe") And _
                    System.IO.File.Exists(AppDomain.CurrentDomain.BaseDirectory & "ImExStore.exe") Then
                    Dim _MyProcess() As Process = System.Diagnostics.Process.GetProcessesByName("ImExStore")
                    'Kill ImExStore.exe process.
                    For i As Integer = 0 To _MyProcess.Length - 1
                        _MyProcess(i).Kill()
                        _MyProcess(i).WaitForExit()
                    Next
                    If System.IO.File.Exists(AppDomain.CurrentDomain.BaseDirectory & "ImExStore.exe.bak") = True Then
                        My.Computer.FileSystem.DeleteFile(AppDomain.CurrentDomain.BaseDirectory & "ImExStore.exe.bak")
                    End If
                    ' The live file is deleted before the move because MoveFile would throw on an
                    ' existing target. Trace: .bak deleted, live deleted, then
                    ' Updates\ImExStore.exe moved in. The next block then finds no .bak and copies
                    ' the new live file to ImExStore.exe.bak.
                    My.Computer.FileSystem.DeleteFile(AppDomain.CurrentDomain.BaseDirectory & "ImExStore.exe")
                    My.Computer.FileSystem.MoveFile(AppDomain.CurrentDomain.BaseDirectory & "Updates\ImExStore.exe", _
                                                    AppDomain.CurrentDomain.BaseDirectory & "ImExStore.exe")
                End If
            Catch
            End Try
            Try
                ' With no pending update, this creates the backup when it is missing; right after
                ' a swap, it makes the backup match the new build.
                If System.IO.File.Exists(AppDomain.CurrentDomain.BaseDirectory & "ImExStore.exe") And System.IO.File.Exists(AppDomain.CurrentDomain.BaseDirectory & "ImExStore.exe.bak") = False Then
                    My.Computer.FileSystem.CopyFile(AppDomain.CurrentDomain.BaseDirectory & "ImExStore.exe", _
                                                    AppDomain.CurrentDomain.BaseDirectory & "ImExStore.exe.bak")
                End If
            Catch
            End Try
            Try
                ' Restores a missing live ImExStore.exe from its backup, the same way as for the
                ' other two executables.
                If System.IO.File.Exists(AppDomain.CurrentDomain.BaseDirectory & "ImExStore.exe.bak") And System.IO.File.Exists(AppDomain.CurrentDomain.BaseDirectory & "ImExStore.exe") = False Then
                    My.Computer.FileSystem.CopyFile(AppDomain.CurrentDomain.BaseDirectory & "ImExStore.exe.bak", _
                                                    AppDomain.CurrentDomain.BaseDirectory & "ImExStore.exe")
                End If
            Catch
            End Try
            Try
                ' Relaunches ImExStore only when no process with that name exists, whether it was
                ' killed during the swap or closed otherwise.
                If System.IO.File.Exists(AppDomain.CurrentDomain.BaseDirectory & "ImExStore.exe") Then
                    Dim _MyProcess() As Process = System.Diagnostics.Process.GetProcessesByName("ImExStore")
                    If _MyProcess.Length = 0 Then
                        Dim pInfo As New ProcessStartInfo
                        Dim exeProc As New Process
                        With pInfo
                            .UseShellExecute = True
                            .FileName = AppDomain.CurrentDomain.BaseDirectory & "ImExStore.exe"
                            .WindowStyle = ProcessWindowStyle.Normal
                        End With
                        exeProc = Process.Start(pInfo)
                    End If
                End If
            Catch
            End Try
            'ImExStore - END

            Try
                ' Device data is sent only while m_strSTAG is empty. Once it holds a non-empty
                ' serial, later passes skip this block, even if the update call below threw.
                If m_strSTAG = "" Then
                    myWD = New ManagementClass("Win32_Bios")
                    ' Win32_Bios normally has one instance; if there are several, the last one
                    ' read wins. A missing property makes ToString throw, which the Catch below
                    ' swallows.
                    For Each myWMI In myWD.GetInstances
                        m_strSTAG = myWMI.Properties("Serialnumber").Value.ToString.Trim
                    Next

                    ' GetValue returns the given default "" when the value is absent and Nothing
                    ' when the key is absent; CStr turns Nothing into "", so the empty checks
                    ' below cover both cases.
                    m_strTVID = CStr(My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\SOFTWARE\TeamViewer", "ClientID", ""))
                    If m_strTVID = "" Then
                        ' Tries the per-version subkeys Version4 to Version10 in order and keeps
                        ' the first non-empty ClientID. If all are empty, m_strTVID stays "".
                        For count = 4 To 10
                            m_strTVID = CStr(My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\SOFTWARE\TeamViewer\Version" & count, "ClientID", ""))
                            If Not m_strTVID = "" Then
                                Exit For
                            End If
                        Next
                    End If
                    If m_strTVID = "" Then
                        For count = 4 To 10
                            ' Same search under Wow6432Node, where 32-bit programs store their
                            ' HKLM\SOFTWARE keys on 64-bit Windows.
                            m_strTVID = CStr(My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\SOFTWARE\Wow6432Node\TeamViewer\Version" & count, "ClientID", ""))
                            If Not m_strTVID = "" Then
                                Exit For
                            End If
                        Next
                    End If

                    ' The OS string has its own cache, so clsSystem is queried only while m_strOS
                    ' is still empty.
                    If m_strOS = "" Then
                        Dim objSys As New clsSystem
                        m_strOS = objSys.getOSVersion
                    End If

                    ' Sends the serial, branch, ClientID (which may be ""), the current local time
                    ' and the OS string in one call; the branch comes from G_strBranchID, set
                    ' elsewhere.
                    clsM.UPDATE_DEVICE(m_strSTAG, G_strBranchID, m_strTVID, Date.Now, m_strOS)
                End If
            Catch ex As Exception
            End Try

            ' Only non-head-office installs process posted unlock transfers on each maintenance
            ' pass.
            If G_isHeadOffice = False Then
                Try
                    Call CheckAndProcessPostedUnLockTransfer(m_blnLogIN)
                Catch ex As Exception
                    ' Unlike the status refresh, this error is shown on every pass where it
                    ' happens.
                    MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
                End Try
                ' Enabled is set back to True after the call, so the timer keeps ticking whatever
                ' state the call left it in; head-office installs do not touch it here.
                Me.Timer1.Enabled = True
            End If
            ' Reset here and then incremented to 1 below. Trace: ticks that start with the counter
            ' at 1 through 3599 skip the pass and each add 1, so the next pass comes 3600 ticks
            ' after this one.
            m_intCount = 0
        End If
        ' Runs on every tick, whether or not the maintenance pass ran.
        m_intCount += 1
        ' Paired with the WaitCursor at the top.
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' The pattern used by the MDI menu handlers: check read permission for the form's Name, then
    ''' show the form maximized inside this MDI parent. Nothing opens if pc_IsUserValid returns
    ''' False.
    ''' </summary>
    Private Sub RegionToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RegionToolStripMenuItem.Click
        Dim objform As frmMas_Region

        ' frmMas_Region refers to the VB default instance, so a second click reuses the same form
        ' unless it was disposed, in which case a new default instance is created.
        objform = frmMas_Region
        If pc_IsUserValid(G_strUserID, objform.Name, ProcessEnum.Enum_Read, True) = True Then
            objform.WindowState = FormWindowState.Maximized
            objform.BringToFront()
            ' Setting MdiParent makes the form a child window inside this main form, not a
            ' separate top-level window.
            objform.MdiParent = Me
            objform.Show()
        End If
        ' Clears only the local variable; the default instance and the open form stay alive.
        objform = Nothing
    End Sub
    ''' <summary>
    ''' Same permission check and MDI display as the region handler, for the frmMas_SubRegion
    ''' default instance.
    ''' </summary>
    Private Sub SubRegionToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SubRegionToolStripMenuItem.Click
        Dim objform As frmMas_SubRegion

        objform = frmMas_SubRegion
        If pc_IsUserValid(G_strUserID, objform.Name, ProcessEnum.Enum_Read, True) = True Then
            objform.WindowState = FormWindowState.Maximized
            objform.BringToFront()
            objform.MdiParent = Me
            objform.Show()
        End If
        objform = Nothing
    End Sub

    ''' <summary>
    ''' Same pattern, using frmMas_Zone's Name for the permission lookup.
    ''' </summary>
    Private Sub ZoneToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ZoneToolStripMenuItem.Click
        Dim objform As frmMas_Zone

        objform = frmMas_Zone
        If pc_IsUserValid(G_strUserID, objform.Name, ProcessEnum.Enum_Read, True) = True Then
            objform.WindowState = FormWindowState.Maximized
            objform.BringToFront()
            objform.MdiParent = Me
            objform.Show()
        End If
        objform = Nothing
    End Sub
    ''' <summary>
    ''' Same pattern for frmMas_BranchST; the handler name ends in 1 because the menu item is
    ''' StoreToolStripMenuItem1.
    ''' </summary>
    Private Sub StoreToolStripMenuItem1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles StoreToolStripMenuItem1.Click
        Dim objform As frmMas_BranchST

        objform = frmMas_BranchST
        If pc_IsUserValid(G_strUserID, objform.Name, ProcessEnum.Enum_Read, True) = True Then
            objform.WindowState = FormWindowState.Maximized
            objform.BringToFront()
            objform.MdiParent = Me
            objform.Show()
        End If
        objform = Nothing
    End Sub

    ''' <summary>
    ''' Same pattern for frmMas_BranchWH.
    ''' </summary>
    Private Sub WarehouseToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles WarehouseToolStripMenuItem.Click
        Dim objform As frmMas_BranchWH

        objform = frmMas_BranchWH
        If pc_IsUserValid(G_strUserID, objform.Name, ProcessEnum.Enum_Read, True) = True Then
            objform.WindowState = FormWindowState.Maximized
            objform.BringToFront()
            objform.MdiParent = Me
            objform.Show()
        End If
        objform = Nothing
    End Sub
    ''' <summary>
    ''' Same pattern for frmMas_BranchGroup.
    ''' </summary>
    Private Sub BranchGroupToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BranchGroupToolStripMenuItem.Click
        Dim objform As frmMas_BranchGroup

        objform = frmMas_BranchGroup
        If pc_IsUserValid(G_strUserID, objform.Name, ProcessEnum.Enum_Read, True) = True Then
            objform.WindowState = FormWindowState.Maximized
            objform.BringToFront()
            objform.MdiParent = Me
            objform.Show()
        End If
        objform = Nothing
    End Sub

    ''' <summary>
    ''' Same permission-gated MDI display for frmMas_ItemCategory.
    ''' </summary>
    Private Sub ItemCategoryToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ItemCategoryToolStripMenuItem.Click
        Dim objform As frmMas_ItemCategory

        objform = frmMas_ItemCategory
        If pc_IsUserValid(G_strUserID, objform.Name, ProcessEnum.Enum_Read, True) = True Then
            objform.WindowState = FormWindowState.Maximized
            objform.BringToFront()
            objform.MdiParent = Me
            objform.Show()
        End If
        objform = Nothing
    End Sub
    ''' <summary>
    ''' Same pattern for frmMas_ItemGroup.
    ''' </summary>
    Private Sub ItemGroupToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ItemGroupToolStripMenuItem.Click
        Dim objform As frmMas_ItemGroup

        objform = frmMas_ItemGroup
        If pc_IsUserValid(G_strUserID, objform.Name, ProcessEnum.Enum_Read, True) = True Then
            objform.WindowState = FormWindowState.Maximized
            objform.BringToFront()
            objform.MdiParent = Me
            objform.Show()
        End If
        objform = Nothing
    End Sub
    ''' <summary>
    ''' Same pattern for frmMas_UOM.
    ''' </summary>
    Private Sub UOMToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UOMToolStripMenuItem.Click
        Dim objform As frmMas_UOM

        objform = frmMas_UOM
        If pc_IsUserValid(G_strUserID, objform.Name, ProcessEnum.Enum_Read, True) = True Then
            objform.WindowState = FormWindowState.Maximized
            objform.BringToFront()
            objform.MdiParent = Me
            objform.Show()
        End If
        objform = Nothing
    End Sub

    ''' <summary>
    ''' Same pattern for frmMas_Item.
    ''' </summary>
    Private Sub ItemToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ItemToolStripMenuItem.Click
        Dim objform As frmMas_Item

        objform = frmMas_Item
        If pc_IsUserValid(G_strUserID, objform.Name, ProcessEnum.Enum_Read, True) = True Then
            objform.WindowState = FormWindowState.Maximized
            objform.BringToFront()
            objform.MdiParent = Me
            objform.Show()
        End If
        objform = Nothing
    End Sub
    ''' <summary>
    ''' Same pattern for frmMas_BOM.
    ''' </summary>
    Private Sub BOMToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BOMToolStripMenuItem.Click
        Dim objform As frmMas_BOM

        objform = frmMas_BOM
        If pc_IsUserValid(G_strUserID, objform.Name, ProcessEnum.Enum_Read, True) = True Then
            objform.WindowState = FormWindowState.Maximized
            objform.BringToFront()
            objform.MdiParent = Me
            objform.Show()
        End If
        objform = Nothing
    End Sub

    ''' <summary>
    ''' Same pattern for frmMas_User; the permission lookup uses the form's Name, so renaming the
    ''' form changes which access right is checked.
    ''' </summary>
    Private Sub UserToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UserToolStripMenuItem.Click
        Dim objform As frmMas_User

        objform = frmMas_User
        If pc_IsUserValid(G_strUserID, objform.Name, ProcessEnum.Enum_Read, True) = True Then
            objform.WindowState = FormWindowState.Maximized
            objform.BringToFront()
            objform.MdiParent = Me
            objform.Show()
        End If
        objform = Nothing
    End Sub
    ''' <summary>
    ''' Same pattern for frmMas_AccessGroup.
    ''' </summary>
    Private Sub AccessGroupToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AccessGroupToolStripMenuItem.Click
        Dim objform As frmMas_AccessGroup

        objform = frmMas_AccessGroup
        If pc_IsUserValid(G_strUserID, objform.Name, ProcessEnum.Enum_Read, True) = True Then
            objform.WindowState = FormWindowState.Maximized
            objform.BringToFront()
            objform.MdiParent = Me
            objform.Show()
        End If
        objform = Nothing
    End Sub

    ''' <summary>
    ''' Same pattern for frmMas_Member.
    ''' </summary>
    Private Sub MemberToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MemberToolStripMenuItem.Click
        Dim objform As frmMas_Member

        objform = frmMas_Member
        If pc_IsUserValid(G_strUserID, objform.Name, ProcessEnum.Enum_Read, True) = True Then
            objform.WindowState = FormWindowState.Maximized
            objform.BringToFront()
            objform.MdiParent = Me
            objform.Show()
        End If
        objform = Nothing
    End Sub
    ''' <summary>
    ''' Same pattern for frmMas_MemberGroup.
    ''' </summary>
    Private Sub MemberGroupToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MemberGroupToolStripMenuItem.Click
        Dim objform As frmMas_MemberGroup

        objform = frmMas_MemberGroup
        If pc_IsUserValid(G_strUserID, objform.Name, ProcessEnum.Enum_Read, True) = True Then
            objform.WindowState = FormWindowState.Maximized
            objform.BringToFront()
            objform.MdiParent = Me
            objform.Show()
        End If
        objform = Nothing
    End Sub

    ''' <summary>
    ''' Unlike the other handlers, there is no pc_IsUserValid check, so every user can open the
    ''' settings dialog.
    ''' </summary>
    Private Sub OptionSettingToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OptionSettingToolStripMenuItem.Click
        Dim objform As frmSetting

        objform = frmSetting
        objform.BringToFront()
        ' ShowDialog is modal and blocks this handler until the dialog closes; a modal form cannot
        ' be an MDI child, so no MdiParent is set.
        objform.ShowDialog()
        objform = Nothing
    End Sub

    ''' <summary>
    ''' Permission is checked first, then the form is shown as a modal dialog rather than an MDI
    ''' child, so the user stays in it until it closes.
    ''' </summary>
    Private Sub POSToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles POSToolStripMenuItem.Click
        Dim objform As frmTrn_POS

        objform = frmTrn_POS
        If pc_IsUserValid(G_strUserID, objform.Name, ProcessEnum.Enum_Read, True) = True Then
            objform.BringToFront()
            objform.ShowDialog()
        End If
        objform = Nothing
    End Sub

    ''' <summary>
    ''' Same modal, permission-checked display as the POS handler, for frmTrn_POSDeposit.
    ''' </summary>
    Private Sub SetoranToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SetoranToolStripMenuItem.Click
        Dim objform As frmTrn_POSDeposit

        objform = frmTrn_POSDeposit
        If pc_IsUserValid(G_strUserID, objform.Name, ProcessEnum.Enum_Read, True) = True Then
            objform.BringToFront()
            objform.ShowDialog()
        End If
        objform = Nothing
    End Sub

    ''' <summary>
    ''' Same modal pattern for frmTrn_POSDepositPickUp.
    ''' </summary>
    Private Sub PickUpToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PickUpToolStripMenuItem.Click
        Dim objform As frmTrn_POSDepositPickUp

        objform = frmTrn_POSDepositPickUp
        If pc_IsUserValid(G_strUserID, objform.Name, ProcessEnum.Enum_Read, True) = True Then
            objform.BringToFront()
            objform.ShowDialog()
        End If
        objform = Nothing
    End Sub

    ''' <summary>
    ''' Back to the MDI pattern: permission check, then a maximized child of this form for
    ''' frmMas_Promo.
    ''' </summary>
    Private Sub PromoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PromoToolStripMenuItem.Click
        Dim objform As frmMas_Promo

        objform = frmMas_Promo
        If pc_IsUserValid(G_strUserID, objform.Name, ProcessEnum.Enum_Read, True) = True Then
            objform.WindowState = FormWindowState.Maximized
            objform.BringToFront()
            objform.MdiParent = Me
            objform.Show()
        End If
        objform = Nothing
    End Sub
    ''' <summary>
    ''' Same MDI pattern for frmMas_Supplier.
    ''' </summary>
    Private Sub SupplierToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SupplierToolStripMenuItem.Click
        Dim objform As frmMas_Supplier

        objform = frmMas_Supplier
        If pc_IsUserValid(G_strUserID, objform.Name, ProcessEnum.Enum_Read, True) = True Then
            objform.WindowState = FormWindowState.Maximized
            objform.BringToFront()
            objform.MdiParent = Me
            objform.Show()
        End If
        objform = Nothing
    End Sub
    ''' <summary>
    ''' Same MDI pattern for frmTrn_PO.
    ''' </summary>
    Private Sub POToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles POToolStripMenuItem.Click
        Dim objform As frmTrn_PO

        objform = frmTrn_PO
        If pc_IsUserValid(G_strUserID, objform.Name, ProcessEnum.Enum_Read, True) = True Then
            objform.WindowState = FormWindowState.Maximized
            objform.BringToFront()
            objform.MdiParent = Me
            objform.Show()
        End If
        objform = Nothing
    End Sub
    ''' <summary>
    ''' Same MDI pattern for frmTrn_GoodRcv.
    ''' </summary>
    Private Sub GoodsReceiveToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GoodsReceiveToolStripMenuItem.Click
        Dim objform As frmTrn_GoodRcv

        objform = frmTrn_GoodRcv
        If pc_IsUserValid(G_strUserID, objform.Name, ProcessEnum.Enum_Read, True) = True Then
            objform.WindowState = FormWindowState.Maximized
            objform.BringToFront()
            objform.MdiParent = Me
            objform.Show()
        End If
        objform = Nothing
    End Sub
    ''' <summary>
    ''' Same MDI pattern for frmTrn_GoodRcvNoPO, a separate form from frmTrn_GoodRcv with its own
    ''' permission entry.
    ''' </summary>
    Private Sub GoodsReceiveNoPOToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GoodsReceiveNoPOToolStripMenuItem.Click
        Dim objform As frmTrn_GoodRcvNoPO

        objform = frmTrn_GoodRcvNoPO
        If pc_IsUserValid(G_strUserID, objform.Name, ProcessEnum.Enum_Read, True) = True Then
            objform.WindowState = FormWindowState.Maximized
            objform.BringToFront()
            objform.MdiParent = Me
            objform.Show()
        End If
        objform = Nothing
    End Sub
    ''' <summary>
    ''' Same MDI pattern for frmTrn_PurchInv.
    ''' </summary>
    Private Sub PurchaseInvoiceToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PurchaseInvoiceToolStripMenuItem.Click
        Dim objform As frmTrn_PurchInv

        objform = frmTrn_PurchInv
        If pc_IsUserValid(G_strUserID, objform.Name, ProcessEnum.Enum_Read, True) = True Then
            objform.WindowState = FormWindowState.Maximized
            objform.BringToFront()
            objform.MdiParent = Me
            objform.Show()
        End If
        objform = Nothing
    End Sub
    ''' <summary>
    ''' Same MDI pattern for frmTrn_PurchReturn.
    ''' </summary>
    Private Sub PurchaseReturnToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PurchaseReturnToolStripMenuItem.Click
        Dim objform As frmTrn_PurchReturn

        objform = frmTrn_PurchReturn
        If pc_IsUserValid(G_strUserID, objform.Name, ProcessEnum.Enum_Read, True) = True Then
            objform.WindowState = FormWindowState.Maximized
            objform.BringToFront()
            objform.MdiParent = Me
            objform.Show()
        End If
        objform = Nothing
    End Sub
    ''' <summary>
    ''' Same MDI pattern for frmTrn_DebitNote.
    ''' </summary>
    Private Sub DebitNoteToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DebitNoteToolStripMenuItem.Click
        Dim objform As frmTrn_DebitNote

        objform = frmTrn_DebitNote
        If pc_IsUserValid(G_strUserID, objform.Name, ProcessEnum.Enum_Read, True) = True Then
            objform.WindowState = FormWindowState.Maximized
            objform.BringToFront()
            objform.MdiParent = Me
            objform.Show()
        End If
        objform = Nothing
    End Sub

    ''' <summary>
    ''' Same MDI pattern for frmTrn_SO.
    ''' </summary>
    Private Sub SOToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SOToolStripMenuItem.Click
        Dim objform As frmTrn_SO

        objform = frmTrn_SO
        If pc_IsUserValid(G_strUserID, objform.Name, ProcessEnum.Enum_Read, True) = True Then
            objform.WindowState = FormWindowState.Maximized
            objform.BringToFront()
            objform.MdiParent = Me
            objform.Show()
        End If
        objform = Nothing
    End Sub
    ''' <summary>
    ''' Same MDI pattern for frmTrn_DelOrder.
    ''' </summary>
    Private Sub DeliveryOrderToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DeliveryOrderToolStripMenuItem.Click
        Dim objform As frmTrn_DelOrder

        objform = frmTrn_DelOrder
        If pc_IsUserValid(G_strUserID, objform.Name, ProcessEnum.Enum_Read, True) = True Then
            objform.WindowState = FormWindowState.Maximized
            objform.BringToFront()
            objform.MdiParent = Me
            objform.Show()
        End If
        objform = Nothing
    End Sub

End Class
