''' <summary>
''' Each test opens MainForm as the program does and clicks its buttons. The README's test command
''' gives the run its own HOME, so the game's files and the registry live in a temporary folder.
''' </summary>
Public Class MainFormTests

    ''' <summary>
    ''' Folder under the run's HOME that holds both game files; every test writes and reads its
    ''' files here.
    ''' </summary>
    Private ReadOnly Players As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.Personal), "Call of Duty Modern Warfare", "players")
    ''' <summary>
    ''' Reference ini with CRLF line ends and a trailing break; Fov is a setting the form does not
    ''' show, so saves must carry it through unchanged.
    ''' </summary>
    Private Const Ini As String = "[Options]" & vbCrLf & "VideoMemoryScale = 0.75" & vbCrLf & "RendererWorkerCount = 2" & vbCrLf & "Fov = 80" & vbCrLf
    ''' <summary>
    ''' The two setcl lines are the ones the form maps to its LoD and texture filter buttons: "0.05
    ''' 0.05" checks rbLowPoly and ANISO16X checks rbDefaultTF, while "seta x 1" must survive every
    ''' save.
    ''' </summary>
    Private Const Cfg As String = "// config" & vbCrLf & "setcl -1315502002 ""0.05 0.05""" & vbCrLf & "setcl -2010075995 ""TEXTURE_FILTER_ANISO16X""" & vbCrLf & "seta x 1" & vbCrLf

    ''' <summary>
    ''' Writes the game's two files anew, leaving out one given as Nothing.
    ''' </summary>
    Private Sub WriteGameFiles(iniText As String, cfgText As String)
        ' Deleting the whole folder first means a file passed as Nothing is truly absent, even if
        ' an earlier test wrote it.
        If Directory.Exists(Players) Then Directory.Delete(Players, True)
        Directory.CreateDirectory(Players)
        If iniText IsNot Nothing Then File.WriteAllText(Path.Combine(Players, "adv_options.ini"), iniText)
        If cfgText IsNot Nothing Then File.WriteAllText(Path.Combine(Players, "config.cfg"), cfgText)
    End Sub

    ''' <summary>
    ''' Runs the action while a timer closes every message box it opens, and returns their texts.
    ''' </summary>
    Private Function Dismissing(action As Action) As List(Of String)
        Dim said As New List(Of String)
        ' The timer ticks on the UI thread, so it still fires while a modal box runs its own
        ' message loop; closing the box lets the action return.
        Dim closer As New Timer With {.Interval = 100}
        AddHandler closer.Tick, Sub()
                                    ' Any open form other than MainForm counts as a box; the list
                                    ' is copied first because closing a box changes OpenForms.
                                    For Each box In Application.OpenForms.OfType(Of Form)().Where(Function(f) Not TypeOf f Is MainForm).ToList()
                                        ' The box's text is read from its private field
                                        ' msgbox_text by reflection.
                                        said.Add(box.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(box))
                                        box.Close()
                                    Next
                                End Sub
        closer.Start()
        action()
        ' Disposing stops the timer once the action returns, so no later box is closed by
        ' accident.
        closer.Dispose()
        Return said
    End Function

    ''' <summary>
    ''' Messages shown while the form loads come back through the ByRef list; callers that pass
    ''' Nothing drop them.
    ''' </summary>
    Private Function Open(ByRef said As List(Of String)) As MainForm
        Dim form As New MainForm
        said = Dismissing(AddressOf form.Show)
        Return form
    End Function

    Private Function Find(Of T As Control)(form As MainForm, name As String) As T
        ' The search goes into nested containers; a name with no match throws, so each name used
        ' must exist on the form.
        Return CType(form.Controls.Find(name, True)(0), T)
    End Function

    Private Function Click(form As MainForm, button As String) As List(Of String)
        ' PerformClick runs the handler before returning, so every box it opens is collected.
        Return Dismissing(AddressOf Find(Of Button)(form, button).PerformClick)
    End Function

    <Fact>
    Public Sub StartShowsTheValuesRead()
        ' The second pair has LF line ends and a setting on each last line, with no line break.
        For Each files In {({Ini, Cfg}), ({"[Options]" & vbLf & "VideoMemoryScale = 0.75" & vbLf & "RendererWorkerCount = 2", Cfg.Replace(vbCrLf, vbLf).Replace(vbLf & "seta x 1" & vbLf, "")})}
            ' Both files are written fresh for each pair before the form reads them at load.
            WriteGameFiles(files(0), files(1))
            Dim said As List(Of String) = Nothing
            Using form = Open(said)
                ' No message at load means both the LoD and the texture filter values were
                ' recognised.
                Assert.Empty(said)
                Assert.Equal("0.75", Find(Of TextBox)(form, "tbVideoMemoryScale").Text)
                Assert.Equal("2", Find(Of TextBox)(form, "tbRendererWorkerCount").Text)
                ' The thread count label shows Environment.ProcessorCount, the same bound the save
                ' checks.
                Assert.Equal(Environment.ProcessorCount.ToString(), Find(Of Label)(form, "lblThreadCount").Text)
                Assert.True(Find(Of RadioButton)(form, "rbLowPoly").Checked)
                Assert.False(Find(Of RadioButton)(form, "rbDefaultPoly").Checked)
                Assert.True(Find(Of RadioButton)(form, "rbDefaultTF").Checked)
                Assert.False(Find(Of RadioButton)(form, "rbNearestTF").Checked)
            End Using
        Next
    End Sub

    <Fact>
    Public Sub SaveWritesTheIni()
        ' The second ini comes without the cfg, with LF line ends and no RendererWorkerCount.
        Const LfIni As String = "[Options]" & vbLf & "VideoMemoryScale = 0.75" & vbLf & "Fov = 80" & vbLf
        ' In the first case the values are replaced in place with CRLF kept. In the second, the
        ' missing key goes after the existing text as CRLF plus "RendererWorkerCount = 1", with no
        ' trailing break.
        For Each files In {({Ini, Cfg, Ini.Replace("= 0.75", "= 0.8").Replace("= 2", "= 1")}), ({LfIni, Nothing, LfIni.Replace("= 0.75", "= 0.8") & vbCrLf & "RendererWorkerCount = 1"})}
            WriteGameFiles(files(0), files(1))
            ' The file is read only after the Using block has disposed the form.
            Using form = Open(Nothing)
                Find(Of TextBox)(form, "tbVideoMemoryScale").Text = "0.8"
                Find(Of TextBox)(form, "tbRendererWorkerCount").Text = "1"
                Assert.Equal({"adv_options,ini settings saved."}, Click(form, "btnSave"))
            End Using
            Assert.Equal(files(2), File.ReadAllText(Path.Combine(Players, "adv_options.ini")))
        Next
    End Sub

    <Fact>
    Public Sub SaveCfgWritesTheCfg()
        ' The second cfg comes without the ini, with LF line ends and no texture filter setting.
        Const LfCfg As String = "// config" & vbLf & "setcl -1315502002 ""0.05 0.05""" & vbLf & "seta x 1" & vbLf
        ' Here files(0) is the cfg and files(1) the ini, so the call below swaps them into
        ' WriteGameFiles' order.
        For Each files In {({Cfg, Ini, Cfg.Replace("0.05 0.05", "0.92 0.8").Replace("ANISO16X", "NEAREST")}), ({LfCfg, Nothing, LfCfg.Replace("0.05 0.05", "0.92 0.8") & vbCrLf & "setcl -2010075995 ""TEXTURE_FILTER_NEAREST"""})}
            WriteGameFiles(files(1), files(0))
            Using form = Open(Nothing)
                ' rbDefaultPoly saves as "0.92 0.8" and rbNearestTF as TEXTURE_FILTER_NEAREST, as
                ' the expected texts show.
                Find(Of RadioButton)(form, "rbDefaultPoly").Checked = True
                Find(Of RadioButton)(form, "rbNearestTF").Checked = True
                Assert.Equal({"config.cfg settings saved."}, Click(form, "btnSaveCfg"))
            End Using
            Assert.Equal(files(2), File.ReadAllText(Path.Combine(Players, "config.cfg")))
        Next
    End Sub

    <Fact>
    Public Sub GameModeButtonsWriteTheRegistry()
        Const GameBar As String = "HKEY_CURRENT_USER\Software\Microsoft\GameBar"
        Using form = Open(Nothing)
            Click(form, "btnGMON")
            ' The buttons write DWORDs, which come back as Integer 1 or 0.
            Assert.Equal(1, Registry.GetValue(GameBar, "AllowAutoGameMode", Nothing))
            Assert.Equal(1, Registry.GetValue(GameBar, "AutoGameModeEnabled", Nothing))
            Click(form, "btnGMOFF")
            Assert.Equal(0, Registry.GetValue(GameBar, "AllowAutoGameMode", Nothing))
            Assert.Equal(0, Registry.GetValue(GameBar, "AutoGameModeEnabled", Nothing))
        End Using
    End Sub

    <Fact>
    Public Sub FsoButtonsFlagTheLauncher()
        ' Under Mono the install folder is a name relative to the test run's HOME: Directory.Exists
        ' takes it literally, while GetFiles and file writes map its backslashes to folders.
        Const InstallDir As String = "C:\Program Files (x86)\Call of Duty Modern Warfare"
        Const Layers As String = "HKEY_CURRENT_USER\Software\Microsoft\Windows NT\CurrentVersion\AppCompatFlags\Layers"
        ' The current folder is process-wide, so it is restored in Finally for the tests that
        ' follow.
        Dim before = Environment.CurrentDirectory
        ' Relative names now resolve under the run's HOME.
        Environment.CurrentDirectory = Environment.GetFolderPath(Environment.SpecialFolder.Personal)
        Try
            ' This folder bears the backslashed name itself, so the form's Directory.Exists check
            ' finds it.
            Directory.CreateDirectory(InstallDir)
            ' The launcher sits in the nested C/Program Files (x86)/... folders where GetFiles and
            ' file writes map the name; its full path becomes the registry value name.
            Dim launcher = Path.Combine(Directory.CreateDirectory(Path.Combine("C:", "Program Files (x86)", "Call of Duty Modern Warfare")).FullName, "Modern Warfare Launcher.exe")
            File.WriteAllText(launcher, "")
            ' The launcher must be found here: the search of every drive never ends on Linux.
            Assert.Single(FileIO.FileSystem.GetFiles(InstallDir, FileIO.SearchOption.SearchTopLevelOnly, "Modern Warfare Launcher.exe"))
            Using form = Open(Nothing)
                Assert.Equal({"ADDED TWEAK: Enable Fullscreen Optimization."}, Click(form, "btnFSOEnable"))
                ' Enabling leaves only the RUNASADMIN flag on the launcher's entry.
                Assert.Equal("~ RUNASADMIN", Registry.GetValue(Layers, launcher, Nothing))
                Assert.Equal({"ADDED TWEAK: Disable Fullscreen Optimization."}, Click(form, "btnFSODisable"))
                ' Disabling adds DISABLEDXMAXIMIZEDWINDOWEDMODE after RUNASADMIN in the same
                ' value.
                Assert.Equal("~ RUNASADMIN DISABLEDXMAXIMIZEDWINDOWEDMODE", Registry.GetValue(Layers, launcher, Nothing))
            End Using
        Finally
            Environment.CurrentDirectory = before
        End Try
    End Sub

    <Fact>
    Public Sub SaveRefusesInvalidValues()
        ' The files are written once, so each refused save must leave the ini exactly as written.
        WriteGameFiles(Ini, Cfg)
        ' Each case is refused: a scale of 1.5, a scale that is no number, and a worker count one
        ' above ProcessorCount.
        For Each refused In {({"1.5", "1"}), ({"abc", "1"}), ({"0.8", (Environment.ProcessorCount + 1).ToString()})}
            Using form = Open(Nothing)
                Find(Of TextBox)(form, "tbVideoMemoryScale").Text = refused(0)
                Find(Of TextBox)(form, "tbRendererWorkerCount").Text = refused(1)
                Assert.Equal({"Values entered are not valid."}, Click(form, "btnSave"))
            End Using
            Assert.Equal(Ini, File.ReadAllText(Path.Combine(Players, "adv_options.ini")))
        Next
    End Sub

    <Fact>
    Public Sub UnknownLoDChecksNoLoDButtonAndSaveKeepsIt()
        ' "0.5 0.5" matches neither LoD button, so loading reports it and checks neither.
        WriteGameFiles(Ini, Cfg.Replace("0.05 0.05", "0.5 0.5"))
        Dim said As List(Of String) = Nothing
        Using form = Open(said)
            Assert.Equal({"Unknown setting for Level of Detail (LoD)!"}, said)
            Assert.False(Find(Of RadioButton)(form, "rbLowPoly").Checked)
            Assert.False(Find(Of RadioButton)(form, "rbDefaultPoly").Checked)
            Assert.True(Find(Of RadioButton)(form, "rbDefaultTF").Checked)
            ' With no LoD button checked, saving keeps the unknown value, and with rbDefaultTF
            ' still checked the filter stays ANISO16X, so the file comes back unchanged.
            Click(form, "btnSaveCfg")
        End Using
        Assert.Equal(Cfg.Replace("0.05 0.05", "0.5 0.5"), File.ReadAllText(Path.Combine(Players, "config.cfg")))
    End Sub

    <Fact>
    Public Sub SaveButtonsSayWhenTheFilesAreMissing()
        ' Without the players folder, neither game file exists.
        If Directory.Exists(Players) Then Directory.Delete(Players, True)
        Using form = Open(Nothing)
            Assert.Equal({"adv_options.ini not found."}, Click(form, "btnSave"))
            Assert.Equal({"config.cfg not found."}, Click(form, "btnSaveCfg"))
        End Using
        ' A save with no file to update does not create the folder.
        Assert.False(Directory.Exists(Players))
    End Sub
End Class
