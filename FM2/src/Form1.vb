' Prepares a Flash viewer window at startup and loads the file named on the command line. Load
' first copies bundled player movies, skins and Flash interop libraries into the VFILE, VFILE2,
' VFILE3, FPEP2 and FPEP3 folders where they are missing, and resets or reads small PXD state
' files next to the program. It then takes the argument containing "|z" and passes it to OpenArg.
' OpenArg sends FLV and F4V videos through the ef3.swf player and records their path in PCH.PXD,
' and loads any other file straight into FLASHOCX. The IsFLV flag, the menu states and Downp
' visibility set there tell the rest of the form which mode is active. Load finally fills the
' playlists menu and starts Timer5.
Partial Public Class Form1
    Inherits System.Windows.Forms.Form
#Region " Windows Form Designer generated code "

    Friend WithEvents MenuItem41 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem40 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem43 As System.Windows.Forms.MenuItem
    Friend WithEvents ListView1 As System.Windows.Forms.ListView
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents Button6 As System.Windows.Forms.Button
    Friend WithEvents Timer3 As System.Windows.Forms.Timer
    Friend WithEvents MenuItem16 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem42 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem44 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem45 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem46 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem47 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem48 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem49 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem51 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem50 As System.Windows.Forms.MenuItem
    Friend WithEvents Timer4 As System.Windows.Forms.Timer
    Friend WithEvents Timer5 As System.Windows.Forms.Timer
    Friend WithEvents MenuItem52 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem53 As System.Windows.Forms.MenuItem
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents MenuItem54 As System.Windows.Forms.MenuItem
    Friend WithEvents ScaleAuto As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem56 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem55 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem57 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem58 As System.Windows.Forms.MenuItem
    Friend WithEvents Panel6 As System.Windows.Forms.Panel
    Friend WithEvents Panel8 As System.Windows.Forms.Panel
    Friend WithEvents Panel9 As System.Windows.Forms.Panel
    Friend WithEvents MenuItem5 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem59 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem60 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem6 As System.Windows.Forms.MenuItem
#End Region
    Dim ComboBox1

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Each check copies a file only when the target is absent, so copies already present are
        ' kept. FileCopy needs the target folder to exist and throws otherwise.
        If FileIO.FileSystem.FileExists(AP & "\VFILE\EXLPA.swf") = False Then
            FileCopy(AP & "\ef3.swf", AP & "\VFILE\EXLPA.swf")
        End If
        If FileIO.FileSystem.FileExists(AP & "\VFILE2\EXLPA.swf") = False Then
            FileCopy(AP & "\ef3.swf", AP & "\VFILE2\EXLPA.swf")
        End If
        If FileIO.FileSystem.FileExists(AP & "\VFILE3\EXLPA.swf") = False Then
            FileCopy(AP & "\ef3.swf", AP & "\VFILE3\EXLPA.swf")
        End If
        If FileIO.FileSystem.FileExists(AP & "\VFILE\SkinOverPlayStopSeekFullVol.swf") = False Then
            FileCopy(AP & "\SkinOverPlayStopSeekFullVol.swf", AP & "\VFILE\SkinOverPlayStopSeekFullVol.swf")
        End If
        If FileIO.FileSystem.FileExists(AP & "\VFILE\SkinUnderPlayStopSeekFullVol.swf") = False Then
            FileCopy(AP & "\SkinUnderPlayStopSeekFullVol.swf", AP & "\VFILE\SkinUnderPlayStopSeekFullVol.swf")
        End If
        If FileIO.FileSystem.FileExists(AP & "\VFILE2\SkinOverPlayStopSeekFullVol.swf") = False Then
            FileCopy(AP & "\SkinOverPlayStopSeekFullVol.swf", AP & "\VFILE2\SkinOverPlayStopSeekFullVol.swf")
        End If
        If FileIO.FileSystem.FileExists(AP & "\VFILE2\SkinUnderPlayStopSeekFullVol.swf") = False Then
            FileCopy(AP & "\SkinUnderPlayStopSeekFullVol.swf", AP & "\VFILE2\SkinUnderPlayStopSeekFullVol.swf")
        End If
        If FileIO.FileSystem.FileExists(AP & "\VFILE3\SkinOverPlayStopSeekFullVol.swf") = False Then
            FileCopy(AP & "\SkinOverPlayStopSeekFullVol.swf", AP & "\VFILE3\SkinOverPlayStopSeekFullVol.swf")
        End If
        If FileIO.FileSystem.FileExists(AP & "\VFILE3\SkinUnderPlayStopSeekFullVol.swf") = False Then
            FileCopy(AP & "\SkinUnderPlayStopSeekFullVol.swf", AP & "\VFILE3\SkinUnderPlayStopSeekFullVol.swf")
        End If
        ' The interop libraries are copied from FPEP, the source folder, into FPEP2 and FPEP3.
        If FileIO.FileSystem.FileExists(AP & "\FPEP2\AxInterop.ShockwaveFlashObjects.dll") = False Then
            FileCopy(AP & "\FPEP\AxInterop.ShockwaveFlashObjects.dll", AP & "\FPEP2\AxInterop.ShockwaveFlashObjects.dll")
        End If
        If FileIO.FileSystem.FileExists(AP & "\FPEP2\Interop.ShockwaveFlashObjects.dll") = False Then
            FileCopy(AP & "\FPEP\Interop.ShockwaveFlashObjects.dll", AP & "\FPEP2\Interop.ShockwaveFlashObjects.dll")
        End If
        If FileIO.FileSystem.FileExists(AP & "\FPEP3\AxInterop.ShockwaveFlashObjects.dll") = False Then
            FileCopy(AP & "\FPEP\AxInterop.ShockwaveFlashObjects.dll", AP & "\FPEP3\AxInterop.ShockwaveFlashObjects.dll")
        End If
        If FileIO.FileSystem.FileExists(AP & "\FPEP3\Interop.ShockwaveFlashObjects.dll") = False Then
            FileCopy(AP & "\FPEP\Interop.ShockwaveFlashObjects.dll", AP & "\FPEP3\Interop.ShockwaveFlashObjects.dll")
        End If

        ' SCH3.PXD and SCH2.PXD are overwritten with "0" on every start, not appended to.
        FileIO.FileSystem.WriteAllText(AP & "\SCH3.PXD", "0", False)
        ' Val reads only the leading number, so "12abc" gives 12 and an empty file gives 0. CInt
        ' then rounds, so "3.6" gives 4. ReadAllText throws if SCH4.PXD does not exist.
        ScreenshotCount = CInt(Val(FileIO.FileSystem.ReadAllText(AP & "\SCH4.PXD")))
        FileIO.FileSystem.WriteAllText(AP & "\SCH2.PXD", "0", False)
        Me.Focus()
        'File opening
        Dim argument As String = ""
        ' When several arguments contain "|z", the last one wins: for "|zC:\a.swf" then
        ' "|zC:\b.swf", b.swf is opened.
        For Each arg As String In My.Application.CommandLineArgs
            If arg.Contains("|z") = True Then
                argument = arg
            End If
        Next
        ' Without such an argument the program stops here through End, before any menus are built.
        ' End also skips the form's closing events.
        If argument = "" Then
            End
        End If
        OpenArg(argument)
        ' Playlists are read from a folder beside the program folder: with the program in
        ' C:\App\bin, the files come from C:\App\Playlists. GetFiles throws if that folder is
        ' missing.
        For Each foundFile As String In System.IO.Directory.GetFiles(FileIO.FileSystem.GetParentPath(My.Application.Info.DirectoryPath) & "\Playlists")
            If FileIO.FileSystem.GetFileInfo(foundFile).Extension = ".PLXD" Then
                ' No Click handler is attached to these entries here.
                Dim playlistEntry As New ToolStripMenuItem
                ' Only the last extension is removed, e.g. "My.PLXDlist.PLXD" is shown as
                ' "My.PLXDlist".
                playlistEntry.Text = IO.Path.GetFileNameWithoutExtension(foundFile)
                ' The form's font is copied so the generated entries look like the designer-made
                ' ones.
                playlistEntry.Font = Me.Font
                PlaylistsButton.DropDownItems.Add(playlistEntry)
            End If
        Next
        ' The fixed entries come after the playlists: separator, CreatePlaylistItem, separator, DeletePlaylistItem.
        ' They leave the designer's menu first: Mono's Add, unlike .NET's, leaves them there too.
        ToolStripDropDownButton1.DropDownItems.Clear()
        Dim SEPT1 As New ToolStripSeparator
        PlaylistsButton.DropDownItems.Add(SEPT1)
        PlaylistsButton.DropDownItems.Add(CreatePlaylistItem)
        Dim SEPT2 As New ToolStripSeparator
        PlaylistsButton.DropDownItems.Add(SEPT2)
        PlaylistsButton.DropDownItems.Add(DeletePlaylistItem)

        ListView1.ContextMenu = ContextMenu2
        'END loading
        ' Timer5 starts only after the movie and menus are set up.
        Timer5.Enabled = True
        ' Toggling TopMost on and off brings the window to the front without leaving it pinned
        ' above other windows.
        Me.TopMost = True
        Me.Focus()
        Me.TopMost = False
    End Sub

    ''' <summary>
    ''' The argument is "|z" followed by a path, and the first two characters are always dropped.
    ''' For example, "|zC:\m\a.flv" yields "C:\m\a.flv". A bare "|z" of length 2 loads nothing.
    ''' </summary>
    Private Sub OpenArg(ByVal argument As String)
        If argument.Length = 2 Then
        Else
            Dim filePath As String
            filePath = argument.Substring(2, argument.Length - 2)
            ' The extension test ignores case, so ".FLV" or ".F4V" files are videos too.
            If FileIO.FileSystem.GetFileInfo(filePath).Extension.ToLower() = ".flv" Or FileIO.FileSystem.GetFileInfo(filePath).Extension.ToLower() = ".f4v" Then
                IsFLV = True
                FLASHOCX.AllowFullScreen = "true"
                ' The player movie is reloaded only when it is not already loaded. Movie is set to
                ' "A" first, and the background colour 0 is applied before ef3.swf itself is
                ' loaded.
                If FLASHOCX.Movie <> AP & "\ef3.swf" Then
                    FLASHOCX.Movie = "A"
                    FLASHOCX.BackgroundColor = 0
                    FLASHOCX.Movie = AP & "\ef3.swf"

                End If
                ' These two items are disabled for videos and re-enabled in the SWF branch below.
                MenuItem14.Enabled = False
                MenuItem16.Enabled = False
                ' The Flash context menu is hidden for videos and turned back on for SWF files.
                If FLASHOCX.Menu = True Then
                    FLASHOCX.Menu = False
                End If
                FLASHOCX.AllowFullScreen = "true"

                Downp.Visible = False
                ' The video path is not given to FLASHOCX here. It is only written to PCH.PXD,
                ' replacing any earlier path.
                FileIO.FileSystem.WriteAllText(AP & "\PCH.PXD", filePath, False)
            Else
                ' Movie is replaced first, so the mode, menu and full-screen settings below are in
                ' place before the chosen file is loaded further down.
                FLASHOCX.Movie = "X"
                IsFLV = False
                FLASHOCX.ScaleMode = 0
                FLASHOCX.AlignMode = 0
                MenuItem14.Enabled = True
                MenuItem16.Enabled = True
                FLASHOCX.Menu = True
                FLASHOCX.AllowFullScreen = "false"
                ' For SWF files Downp follows the border style: it is hidden on a borderless form
                ' and shown otherwise. For videos it is always hidden.
                If Me.FormBorderStyle = FormBorderStyle.None Then
                    Downp.Visible = False
                Else
                    Downp.Visible = True
                End If
                FLASHOCX.Movie = filePath
                ' TrackBar1 and Label2 are read from the movie just loaded. A 120-frame movie
                ' gives a trackbar maximum of 120 and a label like "<current> / 120".
                TrackBar1.Maximum = FLASHOCX.TotalFrames
                Label2.Text = FLASHOCX.CurrentFrame.ToString & " / " & FLASHOCX.TotalFrames.ToString
            End If
        End If
    End Sub

    Private Sub MenuItem9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem9.Click
        ' The program ends only on Yes. No leaves everything running.
        If MsgBox("Close the program ?", vbQuestion + vbYesNo, "Flash Manager") = vbYes Then
            End
        End If
    End Sub
End Class
