' Reads two graphics settings files from the game's players folder under Documents, shows chosen
' values on the form and writes edited values back. It also sets Windows Game Mode and
' compatibility-layer registry values for the game's launcher. On load, DirSearchFile locates each
' file, OpenFile fills the iniFileData or cfgFileData buffer, and ReturnScope cuts each value out
' of its buffer by its FindString prefix. The save buttons check the input, splice new values into
' those same buffers with SaveScope or SaveScopeConfig, then overwrite the whole file, so saving
' depends on load having filled the buffer. The fullscreen-optimization buttons try a fixed
' install folder first and fall back to a recursive search of every ready drive.
Imports Microsoft.Win32
Imports System.IO

Public Class MainForm

    ''' <summary>
    ''' File whose text goes into iniFileData; it is looked for only in the top level of sDir.
    ''' </summary>
    Dim FileName As String = "adv_options.ini"
    Dim FileName2 As String = "config.cfg"
    ''' <summary>
    ''' Folder searched for both settings files. If it is absent, FilePath and FilePath2 stay empty
    ''' and each save button reports its file as not found.
    ''' </summary>
    Dim sDir As String = My.Computer.FileSystem.SpecialDirectories.MyDocuments & "\Call of Duty Modern Warfare\players"
    ''' <summary>
    ''' Launcher file name and fixed install folder tried first by the fullscreen-optimization
    ''' buttons. The same name is what the drive-wide search matches.
    ''' </summary>
    Dim CodWFileName = "Modern Warfare Launcher.exe"
    Dim CodWsDir = "C:\Program Files (x86)\Call of Duty Modern Warfare"
    ''' <summary>
    ''' Full paths of the two files, empty when not found. The load and save handlers test for empty
    ''' to decide whether to touch each file.
    ''' </summary>
    Dim FilePath As String = ""
    Dim FilePath2 As String = ""
    ''' <summary>
    ''' Whole-file text buffers, read once at load and then edited in place by each save. A second
    ''' save therefore builds on the first rather than rereading the disk.
    ''' </summary>
    Dim iniFileData As String = ""
    Dim cfgFileData As String = ""
    ''' <summary>
    ''' vbNewLine is CR LF. Values are read and replaced up to the first CR or LF of their line.
    ''' </summary>
    Dim newLine As String = vbNewLine
    ''' <summary>
    ''' Root names of ready drives, refilled by GetDrives before each drive-wide search.
    ''' </summary>
    Dim rAllDrives As New List(Of String)

    ''' <summary>
    ''' One setting. FindString is the exact text that comes before the value, including its
    ''' trailing space or " = ". Store holds the value last read from the file.
    ''' </summary>
    Public Class CodSetting
        Public Property FindString As String
        Public Property DefaultStore As String
        Public Property UltraStore As String
        Public Property LowStore As String
        Public Property Store As String
        Public Property StoreList As List(Of String)
        Public Property StoreDict As Dictionary(Of String, String)

        Public Sub New(newFindString As String, newDefaultStore As String, newUltraStore As String, newLowStore As String, newStore As String, newStoreList As List(Of String), newStoreDict As Dictionary(Of String, String))
            FindString = newFindString
            DefaultStore = newDefaultStore
            UltraStore = newUltraStore
            LowStore = newLowStore
            Store = newStore
            StoreList = newStoreList
            StoreDict = newStoreDict
        End Sub
    End Class

    ''' <summary>
    ''' Each Store given here is replaced by the file's value once that file is loaded.
    ''' </summary>
    Dim VideoMemoryScaleO As New CodSetting("VideoMemoryScale = ", "0.85", "", "", "", New List(Of String), New Dictionary(Of String, String))
    Dim RendererWorkerCountO As New CodSetting("RendererWorkerCount = ", "", "", "", "", New List(Of String), New Dictionary(Of String, String))
    ''' <summary>
    ''' In the cfg file these values sit in double quotes after the prefix. Load strips the quotes
    ''' with RemoveQuotes, and save writes them back.
    ''' </summary>
    Dim setcl1315502002O As New CodSetting("setcl -1315502002 ", "0.92 0.8", "", "", "0.05 0.05", New List(Of String), New Dictionary(Of String, String))
    Dim setcl2010075995O As New CodSetting("setcl -2010075995 ", "TEXTURE_FILTER_ANISO16X", "", "", "TEXTURE_FILTER_NEAREST", New List(Of String), New Dictionary(Of String, String))

    ''' <summary>
    ''' Returns the path of FileName in the top level of sDir, or "" when the folder or file is
    ''' absent. Matches are joined with no separator, so the result is one usable path only when a
    ''' single file matches.
    ''' </summary>
    Function DirSearchFile(sDir As String, FileName As String)
        Dim files As String = ""
        If Directory.Exists(sDir) Then
            For Each foundFile As String In My.Computer.FileSystem.GetFiles(
                sDir, Microsoft.VisualBasic.FileIO.SearchOption.SearchTopLevelOnly, FileName)
                files = files + foundFile
            Next
        End If
        Return files
    End Function
    ''' <summary>
    ''' Returns, as an ArrayList, the bare names without folder of the files in vFolder that match
    ''' vMask.
    ''' </summary>
    Function GetFiles(vFolder As String, Optional vMask As String = "*.*", Optional vSearchOption As System.IO.SearchOption = System.IO.SearchOption.TopDirectoryOnly)

        Dim di As New System.IO.DirectoryInfo(vFolder)
        Dim allFiles = di.GetFiles
        Dim nameList = New System.Collections.ArrayList
        Try
            Dim files = From nm In System.IO.Directory.GetFiles(vFolder, vMask, vSearchOption) _
           Select System.IO.Path.GetFileName(nm)
            For Each nm As String In files
                nameList.Add(nm)
            Next
        Catch ex As Exception
            Stop
        End Try
        Return nameList
    End Function
    ''' <summary>
    ''' Reads the whole file into iniFileData when fileString is "ini", or into cfgFileData when it
    ''' is "cfg"; any other value reads nothing. A missing file shows a message and leaves both
    ''' buffers unchanged.
    ''' </summary>
    Function OpenFile(FilePath As String, fileString As String)

        If CheckFileExists(FilePath) Then
            If fileString = "ini" Then
                Dim sr As New System.IO.StreamReader(FilePath)
                iniFileData = sr.ReadToEnd()
                sr.Close()
            ElseIf fileString = "cfg" Then
                Dim sr As New System.IO.StreamReader(FilePath)
                cfgFileData = sr.ReadToEnd()
                sr.Close()
            End If

        Else
            MsgBox(FilePath & " file does not exist!")
        End If

    End Function
    ''' <summary>
    ''' Dir returns the matched file name or "", so a non-empty result means the path exists.
    ''' </summary>
    Function CheckFileExists(FilePath As String)
        Return Dir(FilePath) <> ""
    End Function
    ''' <summary>
    ''' Clears the file's read-only attribute; addreadonly below sets it again.
    ''' </summary>
    Function removereadonly(FilePath As String)
        Dim fileInfo = My.Computer.FileSystem.GetFileInfo(FilePath)
        fileInfo.IsReadOnly = False
    End Function
    Function addreadonly(FilePath As String)
        Dim fileInfo = My.Computer.FileSystem.GetFileInfo(FilePath)
        fileInfo.IsReadOnly = True
    End Function
    Function ReturnScope(filedata As String, findstring1 As String, findstring2 As String)
        ' Returns the text between the first findstring1 and the next character of findstring2
        ' after it. For example, with "VideoMemoryScale = 0.85" followed by vbNewLine, it returns
        ' "0.85". A setting on the last line with no line break runs to the end of the file, and a
        ' missing findstring1 gives "".
        If filedata.IndexOf(findstring1) < 0 Then Return ""
        ' The search for a line-break character begins at the prefix itself rather than after it.
        ' This works because no FindString here contains CR or LF.
        Dim iEnd As Integer = filedata.IndexOfAny(findstring2.ToCharArray(), filedata.IndexOf(findstring1))
        If iEnd < 0 Then iEnd = filedata.Length
        ' The length is iEnd minus the value's start. For "VideoMemoryScale = 0.85" at offset 0,
        ' the start is 19 and iEnd is 23, which gives the 4 characters "0.85".
        Return filedata.Substring(filedata.IndexOf(findstring1) + findstring1.Length, iEnd - (filedata.IndexOf(findstring1) + findstring1.Length))
    End Function
    ''' <summary>
    ''' Removes every double quote anywhere in the value, not only the surrounding pair.
    ''' </summary>
    Function RemoveQuotes(stringQuote As String)
        Return stringQuote.Replace("""", "")
    End Function
    Private Sub MainForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load


        ' Both lookups depend on the players folder. Without it, neither file is read and the
        ' controls keep their designer values.
        If My.Computer.FileSystem.DirectoryExists(sDir) Then
            FilePath = DirSearchFile(sDir, FileName)
            FilePath2 = DirSearchFile(sDir, FileName2)
        End If

        ' Each file is read only when it was found; the buffer of a missing one stays empty.
        If FilePath <> "" Then
            OpenFile(FilePath, "ini")

            VideoMemoryScaleO.Store = ReturnScope(iniFileData, VideoMemoryScaleO.FindString, newLine)
            RendererWorkerCountO.Store = ReturnScope(iniFileData, RendererWorkerCountO.FindString, newLine)

            ' The text boxes show the raw text after the prefix, which is "" when the key is
            ' missing from the file.
            tbVideoMemoryScale.Text = VideoMemoryScaleO.Store
            tbRendererWorkerCount.Text = RendererWorkerCountO.Store
            ' Shows the processor count, which is the upper bound btnSave_Click enforces for the
            ' worker count.
            lblThreadCount.Text = Environment.ProcessorCount
        End If

        If FilePath2 <> "" Then
            OpenFile(FilePath2, "cfg")

            setcl1315502002O.Store = ReturnScope(cfgFileData, setcl1315502002O.FindString, newLine)
            setcl2010075995O.Store = ReturnScope(cfgFileData, setcl2010075995O.FindString, newLine)

            ' Strips the quotes so the comparisons below match the plain values.
            setcl1315502002O.Store = RemoveQuotes(setcl1315502002O.Store)
            setcl2010075995O.Store = RemoveQuotes(setcl2010075995O.Store)

            ' Any value other than the two known ones leaves both radio buttons unchecked. Saving
            ' then leaves that value as it is.
            If setcl1315502002O.Store = "0.92 0.8" Then
                rbDefaultPoly.Checked = True
            ElseIf setcl1315502002O.Store = "0.05 0.05" Then
                rbLowPoly.Checked = True
            Else
                MessageBox.Show("Unknown setting for Level of Detail (LoD)!")
            End If

            If setcl2010075995O.Store = "TEXTURE_FILTER_ANISO16X" Then
                rbDefaultTF.Checked = True
            ElseIf setcl2010075995O.Store = "TEXTURE_FILTER_NEAREST" Then
                rbNearestTF.Checked = True
            Else
                MessageBox.Show("Unknown Setting for Texture Filtering!")
            End If


        End If

    End Sub

    Private Sub btnGMON_Click(sender As Object, e As EventArgs) Handles btnGMON.Click

        ' Writes DWORD 1 to both Game Mode values under the current user; Registry.SetValue
        ' creates the key if it is missing.
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\Microsoft\GameBar", "AllowAutoGameMode", 1, Microsoft.Win32.RegistryValueKind.DWord)
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\Microsoft\GameBar", "AutoGameModeEnabled", 1, Microsoft.Win32.RegistryValueKind.DWord)
        MessageBox.Show("ADDED TWEAK: Game Mode ON.")

    End Sub

    Private Sub btnGMOFF_Click(sender As Object, e As EventArgs) Handles btnGMOFF.Click

        ' Same two values as the ON button, set to 0.
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\Microsoft\GameBar", "AllowAutoGameMode", 0, Microsoft.Win32.RegistryValueKind.DWord)
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\Microsoft\GameBar", "AutoGameModeEnabled", 0, Microsoft.Win32.RegistryValueKind.DWord)
        MessageBox.Show("ADDED TWEAK: Game Mode OFF.")
    End Sub
    Function SaveScope(ByRef filedata As String, ws As CodSetting, wstb As TextBox, findstring1 As String, findstring2 As String)

        ' Splices the file as prefix, then FindString plus the new value, then everything from the
        ' line break on. Only the first occurrence of findstring1 is replaced, and the old value is
        ' the one ReturnScope reads. A missing findstring1 is first added on a line of its own at
        ' the end.
        If filedata.IndexOf(findstring1) < 0 Then filedata &= findstring2 & findstring1
        Dim sScope1 As String = filedata.Substring(0, filedata.IndexOf(findstring1))
        ' sScope2 starts after the prefix plus the old value. For "RendererWorkerCount = 4"
        ' followed by CR LF, the old "4" is skipped and sScope2 begins at the CR, so the line
        ' break and every later line survive.
        Dim sScope2 As String = filedata.Substring(filedata.IndexOf(findstring1) + findstring1.Length + ReturnScope(filedata, findstring1, findstring2).Length)
        Dim newFind As String = ws.FindString & wstb.Text
        ' The text box's current text goes in unchecked here; btnSave_Click validates it before
        ' calling.
        iniFileData = sScope1 + newFind + sScope2

    End Function
    Function SaveScopeConfig(ByRef filedata As String, ws As CodSetting, rbValue As String, findstring1 As String, findstring2 As String)

        ' A missing key is appended after a CR LF. If the file already ends with a line break,
        ' this leaves one blank line before the new entry.
        If filedata.IndexOf(findstring1) < 0 Then filedata &= findstring2 & findstring1
        Dim sScope1 As String = filedata.Substring(0, filedata.IndexOf(findstring1))
        Dim sScope2 As String = filedata.Substring(filedata.IndexOf(findstring1) + findstring1.Length + ReturnScope(filedata, findstring1, findstring2).Length)
        Dim newFind As String = ws.FindString & rbValue
        ' Same splice as SaveScope, but the result lands in cfgFileData. rbValue is written
        ' as given, so callers must supply the surrounding quotes themselves.
        cfgFileData = sScope1 + newFind + sScope2

    End Function
    ''' <summary>
    ''' The drive-wide search runs only when the launcher is not in the fixed folder. It walks every
    ''' folder on every ready drive and can take a long time.
    ''' </summary>
    Private Sub btnFSOEnable_Click(sender As Object, e As EventArgs) Handles btnFSOEnable.Click

        Dim CoDWarzoneLauncherEXEPath As String = DirSearchFile(CodWsDir, CodWFileName)

        Dim sPathAllDrives As New List(Of List(Of String))
        Dim bSuccess As Boolean = False

        If CoDWarzoneLauncherEXEPath <> "" Then
            ' The value name is the launcher's full path and the data is the layer string. Writing
            ' "~ RUNASADMIN" alone replaces an earlier string that had
            ' DISABLEDXMAXIMIZEDWINDOWEDMODE, which turns fullscreen optimizations back on.
            My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\Microsoft\Windows NT\CurrentVersion\AppCompatFlags\Layers", CoDWarzoneLauncherEXEPath, "~ RUNASADMIN")
            bSuccess = True

        ElseIf CoDWarzoneLauncherEXEPath = "" Then

            GetDrives()

            For Each rEachDrive In rAllDrives
                ' One list per drive; a drive with no match contributes an empty list.
                sPathAllDrives.Add(FindFilePathsByFileName(CodWFileName, rEachDrive))
            Next
            If sPathAllDrives IsNot Nothing Then
                For Each rEachDrivePath In sPathAllDrives
                    If rEachDrivePath.Count > 0 Then
                        ' Only the first match on each drive is registered, but every drive with a
                        ' match gets its own entry.
                        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\Microsoft\Windows NT\CurrentVersion\AppCompatFlags\Layers", rEachDrivePath(0), "~ RUNASADMIN")
                        bSuccess = True
                    End If
                Next
            End If
        End If
        ' bSuccess is false only when neither the fixed folder nor any drive gave a path.
        If bSuccess = False Then
            MessageBox.Show("CoD Warzone not found in all hard drives. DID NOT ADD TWEAK: Enable Fullscreen Optimization.")
        ElseIf bSuccess = True Then
            MessageBox.Show("ADDED TWEAK: Enable Fullscreen Optimization.")
        End If

    End Sub

    Private Sub btnFSODisable_Click(sender As Object, e As EventArgs) Handles btnFSODisable.Click

        Dim CoDWarzoneLauncherEXEPath As String = DirSearchFile(CodWsDir, CodWFileName)

        Dim sPathAllDrives As New List(Of List(Of String))
        Dim bSuccess As Boolean = False

        If CoDWarzoneLauncherEXEPath <> "" Then
            ' Adds DISABLEDXMAXIMIZEDWINDOWEDMODE to the layer string, the flag that turns off
            ' fullscreen optimizations for that executable. Otherwise this handler matches the
            ' enable handler step for step.
            My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\Microsoft\Windows NT\CurrentVersion\AppCompatFlags\Layers", CoDWarzoneLauncherEXEPath, "~ RUNASADMIN DISABLEDXMAXIMIZEDWINDOWEDMODE")
            bSuccess = True

        ElseIf CoDWarzoneLauncherEXEPath = "" Then

            GetDrives()

            For Each rEachDrive In rAllDrives
                sPathAllDrives.Add(FindFilePathsByFileName(CodWFileName, rEachDrive))
            Next
            If sPathAllDrives IsNot Nothing Then
                For Each rEachDrivePath In sPathAllDrives
                    If rEachDrivePath.Count > 0 Then
                        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\Microsoft\Windows NT\CurrentVersion\AppCompatFlags\Layers", rEachDrivePath(0), "~ RUNASADMIN DISABLEDXMAXIMIZEDWINDOWEDMODE")
                        bSuccess = True
                    End If
                Next
            End If
        End If
        If bSuccess = False Then
            MessageBox.Show("CoD Warzone not found in all hard drives. DID NOT ADD TWEAK: Disable Fullscreen Optimization.")
        ElseIf bSuccess = True Then
            MessageBox.Show("ADDED TWEAK: Disable Fullscreen Optimization.")
        End If
    End Sub

    ''' <summary>
    ''' Depth-first search: it checks rootFolderPath for the file, then recurses into each
    ''' subfolder. An exception such as access denied quietly ends the search of that folder only.
    ''' Matches already found there are kept, and sibling folders are still searched.
    ''' </summary>
    Private Function FindFilePathsByFileName(searchFileName As String, rootFolderPath As String) As List(Of String)
        Dim filePaths As List(Of String) = New List(Of String)()

        Try
            ' Check if the file exists in the current folder
            Dim candidatePath As String = Path.Combine(rootFolderPath, searchFileName)

            If File.Exists(candidatePath) Then

                filePaths.Add(candidatePath)
            End If

            ' Recursively iterate through subfolders
            For Each subDirectory As String In Directory.EnumerateDirectories(rootFolderPath)

                filePaths.AddRange(FindFilePathsByFileName(searchFileName, subDirectory))
            Next
        Catch ex As Exception
        End Try

        Return filePaths
    End Function


    ''' <summary>
    ''' Both values must pass before anything is written. With 8 threads, 0.85 and 4 are saved,
    ''' while a scale of 0 or 1.2 rejects the whole save.
    ''' </summary>
    Private Sub btnSave_Click(sender As Object, e As EventArgs) Handles btnSave.Click

        If FilePath <> "" Then

            Dim VideoMemoryScaleSaveS As String = tbVideoMemoryScale.Text
            Dim VideoMemoryScaleSaveB As Boolean = False

            Dim RendererWorkerCountSaveS As String = tbRendererWorkerCount.Text
            Dim RendererWorkerCountSaveB As Boolean = False

            If (IsNumeric(VideoMemoryScaleSaveS)) Then
                ' The scale must be above 0 and at most 1. IsNumeric was checked first, so CDbl
                ' cannot fail here.
                If CDbl(VideoMemoryScaleSaveS) > 0 And CDbl(VideoMemoryScaleSaveS) <= 1 Then
                    VideoMemoryScaleSaveB = True
                End If
            End If
            If (IsNumeric(RendererWorkerCountSaveS)) Then
                ' Worker count must be a whole number between 1 and ProcessorCount. With 8 threads, 1
                ' to 8 are accepted. CInt rounds, so "2.5" becomes 2 and differs from CDbl's 2.5.
                If CInt(RendererWorkerCountSaveS) > 0 And CInt(RendererWorkerCountSaveS) <= Environment.ProcessorCount And CInt(RendererWorkerCountSaveS) = CDbl(RendererWorkerCountSaveS) Then
                    RendererWorkerCountSaveB = True
                End If
            End If

            If VideoMemoryScaleSaveB And RendererWorkerCountSaveB Then

                ' Both splices edit the same buffer in turn, so the second one works on text that
                ' already holds the first change.
                SaveScope(iniFileData, VideoMemoryScaleO, tbVideoMemoryScale, VideoMemoryScaleO.FindString, newLine)
                SaveScope(iniFileData, RendererWorkerCountO, tbRendererWorkerCount, RendererWorkerCountO.FindString, newLine)

                ' The whole buffer overwrites the file, so any changes made to the file since load
                ' are lost.
                Dim myStreamWriter As New System.IO.StreamWriter(FilePath)
                myStreamWriter.Write(iniFileData)
                myStreamWriter.Close()

                MessageBox.Show("adv_options,ini settings saved.")
            Else
                MsgBox("Values entered are not valid.")
            End If

        Else
            MsgBox(FileName & " not found.")
        End If
    End Sub
    Private Sub btnSaveCfg_Click(sender As Object, e As EventArgs) Handles btnSaveCfg.Click

        If FilePath2 <> "" Then
            Dim LoDSave As String = ""
            Dim TFSave As String = ""

            If rbDefaultPoly.Checked = True Then
                ' Values get surrounding quotes because SaveScopeConfig writes rbValue as given.
                LoDSave = """0.92 0.8"""
            ElseIf rbLowPoly.Checked = True Then
                LoDSave = """0.05 0.05"""
            End If

            If rbDefaultTF.Checked = True Then
                TFSave = """TEXTURE_FILTER_ANISO16X"""
            ElseIf rbNearestTF.Checked = True Then
                TFSave = """TEXTURE_FILTER_NEAREST"""
            End If

            ' A setting whose buttons are both unchecked keeps the value in the file.
            If LoDSave <> "" Then SaveScopeConfig(cfgFileData, setcl1315502002O, LoDSave, setcl1315502002O.FindString, newLine)
            If TFSave <> "" Then SaveScopeConfig(cfgFileData, setcl2010075995O, TFSave, setcl2010075995O.FindString, newLine)

            ' The buffer is written even when neither setting was spliced, which rewrites the
            ' loaded text unchanged.
            Dim myStreamWriter As New System.IO.StreamWriter(FilePath2)
            myStreamWriter.Write(cfgFileData)
            myStreamWriter.Close()
            MessageBox.Show("config.cfg settings saved.")
        Else
            MsgBox(FileName2 & " not found.")
        End If

    End Sub
    ''' <summary>
    ''' Clears rAllDrives, then refills it with root names such as "C:\" for drives whose IsReady is
    ''' true. Drives that are not ready, such as an empty card reader, are skipped.
    ''' </summary>
    Public Sub GetDrives()

        rAllDrives.Clear()
        Dim rDrives() As DriveInfo = DriveInfo.GetDrives()
        For Each rEachDrive As DriveInfo In rDrives
            If rEachDrive.IsReady = True Then
                rAllDrives.Add(rEachDrive.Name)
            End If
        Next

    End Sub
    ''' <summary>
    ''' Opens a web page through the shell's default handler.
    ''' </summary>
    Private Sub llBTG_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles llBTG.LinkClicked
        System.Diagnostics.Process.Start("https://www.youtube.com/channel/example-channel")
    End Sub

    Private Sub PictureBox2_Click(sender As Object, e As EventArgs) Handles PictureBox2.Click
        ' Opens a web page through the shell's default handler when the picture is clicked.
        System.Diagnostics.Process.Start("https://perfguide.example/buy-a-coffee/")
    End Sub

End Class
