Imports Microsoft.Win32

Public Class Toolbox
    'Initialize default ListView View
    Dim myView As Integer
    ''' <summary>
    ''' The machine-wide key under HKEY_LOCAL_MACHINE whose subkeys are enumerated as programs;
    ''' FindProgramAndAdd spells out the same path in full, so the two must be changed together.
    ''' </summary>
    Private Const TOOLBOX_REG As String = "Software\DRABETEC\Toolbox"

    Private Sub Toolbox_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'Setup Custom ListView
        CreateMyListView()
    End Sub

    Declare Function ExtractIconEx Lib "shell32.dll" Alias "ExtractIconExA" (ByVal lpszFile As String, ByVal nIconIndex As Integer, ByRef phiconLarge As Integer, ByRef phiconSmall As Integer, ByVal nIcons As Long) As Integer
    ''' <summary>
    ''' The icon handle comes back as a plain Integer; AddProgram wraps it in an IntPtr before
    ''' handing it to Icon.FromHandle and DestroyIcon.
    ''' </summary>
    Declare Function ExtractIcon Lib "shell32.dll" Alias "ExtractIconA" (ByVal hInst As Integer, ByVal lpszExeFileName As String, ByVal nIconIndex As Integer) As Integer
    Declare Function DestroyIcon Lib "user32.dll" (ByVal hIcon As IntPtr) As Integer

    '
    ' Sub to add the registered program if it exists in the registry to the listview
    '
    Private Sub FindProgramAndAdd(ByVal prog As String)
        Dim bcmdln As Boolean
        Dim name As String
        Dim path As String


        ' Each subkey name is one program. A subkey without an Installed value reads as 0 and is
        ' skipped, so only entries marked 1 reach the list.
        Dim installed As String = My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\Software\DRABETEC\Toolbox\" & prog, "Installed", 0)
   
        If installed = 1 Then
            ' Missing values fall back to the subkey name, empty strings, or False for CmdLine.
            name = My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\Software\DRABETEC\Toolbox\" & prog, "Name", prog)
            Dim version As String = My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\Software\DRABETEC\Toolbox\" & prog, "Version", "")
            path = My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\Software\DRABETEC\Toolbox\" & prog, "Path", "")
            bcmdln = My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\Software\DRABETEC\Toolbox\" & prog, "CmdLine", False)
            AddProgram(name, version, path, bcmdln)
        End If
    End Sub

    '
    ' Add a program to the listview
    '
    Private Sub AddProgram(ByVal Name As String, ByVal Version As String, ByVal Path As String, ByVal CommandLine As Boolean)
        ' Subitem order is fixed: 0 name, 1 path, 2 version, 3 command-line flag. The double-click
        ' handler reads indices 1 and 3, so reordering these lines breaks launching.
        Dim lvi As New System.Windows.Forms.ListViewItem(Name)
        lvi.SubItems.Add(Path)
        lvi.SubItems.Add(Version)
        ' The Boolean is stored as its text, "True" or "False", and the double-click handler
        ' converts it back.
        lvi.SubItems.Add(CommandLine)

        'Extract Icon from App
        Dim i As Integer
        Dim hIcon As IntPtr
        Dim mIcon As Icon
        Dim mBitmap As Bitmap

        ' ExtractIcon returns zero when the file yields no icon, and 1 when it is not an
        ' executable, DLL or icon file.
        i = ExtractIcon(Me.Handle.ToInt32, Path, 0)   ' Index 0. (i.e.: first icon)

        If i > 1 Then
            ' Any value above 1 is an icon handle that is now owned here.
            hIcon = New IntPtr(i)
            mIcon = System.Drawing.Icon.FromHandle(hIcon)
            ' The icon is copied into a bitmap before DestroyIcon, because the handle's icon is
            ' gone after that call.
            mBitmap = mIcon.ToBitmap
            DestroyIcon(hIcon)
            ' The bitmap is added to both image lists at once, so one ImageIndex points at the
            ' same picture in the large and small views.
            largeImageList1.Images.Add(mBitmap)
            smallImageList1.Images.Add(mBitmap)
            lvi.ImageIndex = largeImageList1.Images.Count - 1
        Else
            ' With no usable icon, the item falls back to image 0, the first image in the lists.
            lvi.ImageIndex = 0
        End If

        'Add item to ListView
        ListView1.Items.Add(lvi)
    End Sub

    '
    ' Create and populate the listview with programs
    '
    Private Sub CreateMyListView()
        Dim regapp As String

        'try getting last view state from registry
        myView = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\DRABETEC\Toolbox", "View", 0)

        If myView = View.LargeIcon Then
            ' Each View_ call first unchecks the menu item for the loaded myView, then updates
            ' myView. The matching item is therefore checked only after that call, or it would be
            ' cleared again.
            View_LargeIcons()
            LargeIconsToolStripMenuItem.Checked = True
        ElseIf myView = View.Details Then
            View_Details()
            DetailsToolStripMenuItem.Checked = True
        ElseIf myView = View.List Then
            View_List()
            ListToolStripMenuItem.Checked = True
        ElseIf myView = View.Tile Then
            View_Tiles()
            TilesToolStripMenuItem.Checked = True
        Else
            'Set Default View as Large Icons
            View_LargeIcons()
            LargeIconsToolStripMenuItem.Checked = True
        End If

        ' Get a list of the registerd applications from the Toolbox key
        Dim rkey As RegistryKey = My.Computer.Registry.LocalMachine.OpenSubKey(TOOLBOX_REG)
        ' Without the machine-wide key, the list stays empty, but the view chosen above is still
        ' applied.
        If rkey Is Nothing Then Exit Sub
        For Each regapp In rkey.GetSubKeyNames
            FindProgramAndAdd(regapp)
        Next regapp
        rkey.Close()
    End Sub

    '
    ' uncheck previous View menu item
    '
    Private Sub Uncheck_Previous_View()
        ' Reads myView before the calling View_ sub overwrites it, so this must run first. An
        ' unknown value unchecks nothing.
        If myView = View.LargeIcon Then
            LargeIconsToolStripMenuItem.Checked = False
        ElseIf myView = View.Details Then
            DetailsToolStripMenuItem.Checked = False
        ElseIf myView = View.List Then
            ListToolStripMenuItem.Checked = False
        ElseIf myView = View.Tile Then
            TilesToolStripMenuItem.Checked = False
        End If
    End Sub

    '
    ' subs to change view
    '
    Private Sub View_Details()
        Uncheck_Previous_View()
        ListView1.View = View.Details
        myView = View.Details
    End Sub
    Private Sub View_LargeIcons()
        Uncheck_Previous_View()
        ListView1.View = View.LargeIcon
        myView = View.LargeIcon
    End Sub
    Private Sub View_List()
        Uncheck_Previous_View()
        ListView1.View = View.List
        ListView1.View = View.LargeIcon 'Fix for Windows bug
        ListView1.View = View.List
        myView = View.List
        ' Column 0 is the name column.
        ListView1.Columns(0).Width = 200 'Need to set, as it does not remember setting when switching views
    End Sub

    Private Sub View_Tiles()
        Uncheck_Previous_View()
        ListView1.View = View.Tile
        ListView1.View = View.LargeIcon 'Fix for Windows bug
        ListView1.View = View.Tile
        myView = View.Tile
    End Sub

    Private Sub View_About()
        About.Show()
    End Sub

    '
    ' Execute the selected program
    '
    Private Sub ListView1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListView1.DoubleClick
        Dim mouse As Point
        Dim lvi As ListViewItem
        Dim cmdline As String

        ' The item under the cursor is hit-tested, not the selected one. A double-click on empty
        ' space finds nothing and returns.
        mouse = ListView1.PointToClient(Cursor.Position)
        lvi = ListView1.GetItemAt(mouse.X, mouse.Y)
        If lvi Is Nothing Then Exit Sub
        cmdline = ""


        Dim path As String = lvi.SubItems(1).Text
        Dim proc As Process = New Process()

        ' Everything up to and including the last backslash. For example, "C:\Tools\a.exe" gives
        ' "C:\Tools\". A path with no backslash gives an empty string.
        proc.StartInfo.WorkingDirectory = path.Substring(0, path.LastIndexOf("\") + 1)
        If lvi.SubItems(3).Text = True Then
            ' The default answer is a single space, so pressing OK unchanged still launches.
            ' Cancel returns "", which aborts at the next line.
            cmdline = InputBox("Enter Command Line Arguments for " & lvi.Text, "Command Line Arguments", " ")
            If cmdline = "" Then Exit Sub
            proc.StartInfo.FileName = "cmd.exe"
            ' /k keeps the console open after the program exits. The quotes keep a path with
            ' spaces as one token, giving for example /k "C:\Tools\a.exe" -v.
            proc.StartInfo.Arguments = "/k " & Chr(34) & path & Chr(34) & " " & cmdline
        Else
            proc.StartInfo.FileName = path
        End If

        proc.Start()
    End Sub

    '
    ' Actions for the menu items
    '
    Public Sub QuitToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles QuitToolStripMenuItem.Click
        Me.Close()
    End Sub

    Public Sub LargeIconsToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles LargeIconsToolStripMenuItem.Click
        View_LargeIcons()
    End Sub

    Public Sub TilesToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TilesToolStripMenuItem.Click
        View_Tiles()
    End Sub

    Public Sub ListToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListToolStripMenuItem.Click
        View_List()
    End Sub

    Public Sub DetailsToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles DetailsToolStripMenuItem.Click
        View_Details()
    End Sub

    Public Sub AboutToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AboutToolStripMenuItem.Click
        View_About()
    End Sub

    Public Sub AddProgramsToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles AddProgramsToolStripMenuItem.Click
        Dim proc As Process = New Process()
        ' A relative name, so it is looked up from the process's current directory. Closing the
        ' form afterwards means the list is rebuilt from the registry the next time it loads.
        proc.StartInfo.FileName = "Add Features.exe"
        proc.Start()
        Me.Close()
    End Sub

    Public Sub RemoveProgramsToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles RemoveProgramsToolStripMenuItem.Click
        Dim proc As Process = New Process()
        ' Works the same way as Add Features: the form closes, so removed programs disappear when
        ' it next loads.
        proc.StartInfo.FileName = "Remove Features.exe"
        proc.Start()
        Me.Close()
    End Sub

    Public Sub Toolbox_FormClosing(ByVal Sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' The View enum is saved as a DWord for the user and read back into myView on the next load.
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\DRABETEC\Toolbox", "View", ListView1.View, Microsoft.Win32.RegistryValueKind.DWord)
    End Sub

    Private Sub ReadReleaseNotesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ReadReleaseNotesToolStripMenuItem.Click
        ' Open the release notes
        Dim proc As Process = New Process()
        proc.StartInfo.FileName = "Release Notes.doc"
        ' Mono never hands a document to the desktop's viewer, so there it goes to xdg-open.
        If Environment.OSVersion.Platform = PlatformID.Unix Then
            ' Quoting keeps a file name containing spaces as a single argument for the viewer.
            proc.StartInfo.Arguments = Chr(34) & proc.StartInfo.FileName & Chr(34)
            proc.StartInfo.FileName = "xdg-open"
        End If
        ' On other platforms, the document name itself is started, which relies on the system
        ' opening it with its associated program.
        proc.Start()
    End Sub
End Class
