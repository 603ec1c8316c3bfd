Imports System.Windows.Forms

'
'Provides an explicit startup object with a Main() subroutine
'so we can implement our own startup logic before the main
'form loads.
'
Public Class kNoxStartup
    Private startupObject As kNoxStartup

    Public Shared Sub Main()

        ' This process is among those found, so more than one means another copy is already
        ' running.
        Dim fileName As String = System.Diagnostics.Process.GetCurrentProcess.MainModule.ModuleName
        Dim processName As String = System.IO.Path.GetFileNameWithoutExtension(fileName)
        Dim runningProcesses() As System.Diagnostics.Process
        runningProcesses = System.Diagnostics.Process.GetProcessesByName(processName)

        If runningProcesses.Length > 1 Then
            MessageBox.Show("kNox already running, closing....", "Already Running", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        Dim Splash As New frmSplash()
        Splash.Show()
        ' Refresh paints the splash now, since no message loop runs yet.
        Splash.Refresh()

        Application.EnableVisualStyles()
        Application.DoEvents()

        Dim kNoxConfig As kNoxConfig

        'Get user settings
        kNoxConfig = kNoxConfig.GetSettings

        If kNoxConfig Is Nothing Then
            'Assume new config file
            kNoxConfig = New TalteVik.kNoxConfig(True)
        End If

        ' Entries load from the path held in the settings, so settings must be read first.
        Dim kNox As kNox = kNox.GetSettings(kNoxConfig.FilePath)

        If kNox Is Nothing Then
            'assume first time users
            kNox = New TalteVik.kNox(True)
        End If


        'Sort the password list
        Dim ItemSorter As New TalteVik.kNoxItemsSorter
        kNox.Items.Sort(ItemSorter)

        Dim kNoxTray As New System.Windows.Forms.NotifyIcon
        Dim kNoxFileName As Boolean
        Dim kNoxNotify As New kNoxNotify(kNoxTray, kNox)
        ' Takes the first sorted item, so the list must not be empty here.
        kNoxNotify.UpdateTray(kNox.Items(0), kNox.QuickAccessItems, kNoxConfig.HidePasswordInTray)

        Dim frmkNox As New frmkNox(kNoxConfig, kNox, kNoxNotify, kNoxFileName)

        'Start application
        If kNoxConfig.Minimise = False Then
            ' When minimised, only the tray icon shows.
            frmkNox.Show()
        End If

        ' Run without a form keeps going after the main form closes; it ends only on
        ' Application.Exit.
        Application.Run()

        'If we make it here we are closing down
        'Make sure we turn the tray icon off

        kNoxNotify.Visible = False


    End Sub

End Class
