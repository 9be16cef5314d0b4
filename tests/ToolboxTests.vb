<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

' What the Toolbox does, through its real form, in a registry folder and a current folder of the tests'
' own. The programs that the Toolbox starts are scripts there that write down their arguments.
Public Class ToolboxTests
    Implements IDisposable

    ''' <summary>
    ''' Working folder in the temp directory; the constructor wipes and recreates it, so scripts and
    ''' .ran files from one test cannot reach the next.
    ''' </summary>
    Private ReadOnly folder As String = Path.Combine(Path.GetTempPath(), "toolbox-tests")
    Private ReadOnly toolboxKey As RegistryKey
    ''' <summary>
    ''' Per-user key where the view choice is kept; tests read and set its View value to check where
    ''' the view is stored.
    ''' </summary>
    Private ReadOnly userKey As RegistryKey = Registry.CurrentUser.CreateSubKey("Software\DRABETEC\Toolbox")

    Public Sub New()
        ' Mono reads MONO_REGISTRY_PATH once, when the registry is first used.
        Environment.SetEnvironmentVariable("MONO_REGISTRY_PATH", Path.Combine(Path.GetTempPath(), "toolbox-tests-registry"))
        ' Removes the whole machine-wide tree without throwing if it is absent, then recreates it
        ' empty, so entries added by an earlier test are gone.
        Registry.LocalMachine.DeleteSubKeyTree("Software\DRABETEC\Toolbox", False)
        toolboxKey = Registry.LocalMachine.CreateSubKey("Software\DRABETEC\Toolbox")
        ' Clearing View makes every test start from the form's default view.
        userKey.DeleteValue("View", False)
        If Directory.Exists(folder) Then Directory.Delete(folder, True)
        Directory.CreateDirectory(folder)
        ' The scripts are made here, and the assertions expect the Toolbox to start them by bare
        ' names, so this folder must be current.
        Environment.CurrentDirectory = folder
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' ToList copies the open forms first because the collection changes as each shown form is
        ' disposed.
        For Each form As Form In Application.OpenForms.Cast(Of Form)().ToList()
            form.Dispose()
        Next
    End Sub

    ''' <summary>
    ''' Nothing for installed, name or cmdLine leaves that value out; Version is always 2.0, and the
    ''' default path /bin/true exits at once doing nothing.
    ''' </summary>
    Private Sub AddEntry(ByVal prog As String, ByVal installed As Object, Optional ByVal name As String = Nothing, Optional ByVal path As String = "/bin/true", Optional ByVal cmdLine As String = Nothing)
        Dim entry As RegistryKey = toolboxKey.CreateSubKey(prog)
        If installed IsNot Nothing Then entry.SetValue("Installed", installed)
        If name IsNot Nothing Then entry.SetValue("Name", name)
        entry.SetValue("Version", "2.0")
        entry.SetValue("Path", path)
        If cmdLine IsNot Nothing Then entry.SetValue("CmdLine", cmdLine)
    End Sub

    Private Function Start() As Toolbox
        Dim form As New Toolbox()
        form.Show()
        ' Processes pending window messages after Show so item bounds are valid before a test
        ' reads or clicks them.
        Application.DoEvents()
        Return form
    End Function

    ' A script in the test folder that adds its arguments, one a line, to <name>.ran.
    Private Function MakeProgram(ByVal name As String) As String
        Dim file As String = Path.Combine(folder, name)
        ' printf prints one line per argument, and with no arguments still one empty line, so a
        ' plain start is asserted as a single vbLf.
        System.IO.File.WriteAllText(file, "#!/bin/sh" & vbLf & "printf '%s\n' ""$@"" >> ""$0.ran""" & vbLf)
        ' WriteAllText sets no execute bit, so chmod must finish before the Toolbox can run the
        ' script.
        Process.Start("chmod", "+x """ & file & """").WaitForExit()
        Return file
    End Function

    Private Sub AssertRan(ByVal name As String, ByVal expected As String)
        Dim file As String = Path.Combine(folder, name & ".ran")
        Dim found As String = Nothing
        ' Polls up to 100 times at 100 ms, about ten seconds, since started programs run on their
        ' own; a missing file leaves found as Nothing and the assert fails.
        For i As Integer = 1 To 100
            If System.IO.File.Exists(file) Then found = System.IO.File.ReadAllText(file)
            If found = expected Then Exit For
            Threading.Thread.Sleep(100)
        Next
        Assert.Equal(expected, found)
    End Sub

    ' The Toolbox finds the double-clicked item under the mouse; Nothing double-clicks below the items.
    Private Sub DoubleClick(ByVal form As Toolbox, ByVal item As ListViewItem)
        ' With no item, aims at a 2 by 2 square in the bottom-left corner of the client area,
        ' below the single listed row.
        Dim bounds As Rectangle = If(item Is Nothing, New Rectangle(0, form.ListView1.ClientSize.Height - 2, 2, 2), item.Bounds)
        ' Moves the real pointer to the centre: bounds (0, 20, 100, 16) give client point (50,
        ' 28).
        Cursor.Position = form.ListView1.PointToScreen(New Point(bounds.X + bounds.Width \ 2, bounds.Y + bounds.Height \ 2))
        ' OnDoubleClick is protected, so reflection calls it to raise DoubleClick without a real
        ' click.
        GetType(Control).GetMethod("OnDoubleClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(form.ListView1, {EventArgs.Empty})
    End Sub

    ' Answers the InputBox that the next double-click opens: the text with OK, or Cancel for Nothing.
    Private Sub Answer(ByVal text As String)
        ' The InputBox is modal and blocks the double-click, but a form timer still ticks in its
        ' message loop and finds the dialog as the first open form that is not a Toolbox.
        Dim timer As New Timer() With {.Interval = 100, .Enabled = True}
        AddHandler timer.Tick,
            Sub()
                Dim box As Form = Application.OpenForms.Cast(Of Form)().FirstOrDefault(Function(f) TypeOf f IsNot Toolbox)
                ' Keeps ticking until the box appears; disposing the timer first stops further
                ' ticks on the closing dialog.
                If box Is Nothing Then Return
                timer.Dispose()
                If text Is Nothing Then
                    box.CancelButton.PerformClick()
                Else
                    ' Single throws unless the dialog has exactly one TextBox.
                    box.Controls.OfType(Of TextBox)().Single().Text = text
                    box.AcceptButton.PerformClick()
                End If
            End Sub
    End Sub

    <Fact>
    Public Sub ListsInstalledEntries()
        AddEntry("tool", 1, "Tool", "/opt/tool", "True")
        AddEntry("plain", 1)
        AddEntry("removed", 0, "Removed")
        AddEntry("unset", Nothing, "Unset")
        Dim rows = Start().ListView1.Items.Cast(Of ListViewItem)().Select(Function(item) String.Join("|", item.Text, item.SubItems(1).Text, item.SubItems(2).Text, item.SubItems(3).Text, item.ImageIndex))
        ' Only Installed = 1 is listed, so removed (0) and unset (no value) are absent; plain has
        ' no Name, so its key name shows, and its missing CmdLine reads False.
        Assert.Equal({"plain|/bin/true|2.0|False|0", "Tool|/opt/tool|2.0|True|0"}, rows)
    End Sub

    <Fact>
    Public Sub ListsNothingWithoutTheToolboxKey()
        ' Deletes the key the constructor made; the form must still open, with an empty list.
        Registry.LocalMachine.DeleteSubKeyTree("Software\DRABETEC\Toolbox")
        Dim form As Toolbox = Start()
        Assert.True(form.Visible)
        Assert.Empty(form.ListView1.Items)
    End Sub

    <Fact>
    Public Sub ViewMenuSetsTheViewAndQuitKeepsIt()
        Dim form As Toolbox = Start()
        Dim items = {form.TilesToolStripMenuItem, form.LargeIconsToolStripMenuItem, form.ListToolStripMenuItem, form.DetailsToolStripMenuItem}
        Dim views = {View.Tile, View.LargeIcon, View.List, View.Details}
        ' Each click must set its view and leave only its own menu item checked.
        For i As Integer = 0 To 3
            items(i).PerformClick()
            Assert.Equal(views(i), form.ListView1.View)
            Assert.Equal({items(i)}, items.Where(Function(item) item.Checked))
        Next

        form.QuitToolStripMenuItem.PerformClick()
        Assert.True(form.IsDisposed)
        ' The view is the user's own: a standard user may not write to the machine's key.
        Assert.Null(toolboxKey.GetValue("View"))
        ' Reopening must restore Details, the last view clicked, from the user key.
        form = Start()
        Assert.Equal(View.Details, form.ListView1.View)
        Assert.True(form.DetailsToolStripMenuItem.Checked)

        form.Dispose()
        ' SmallIcon has no menu item, and the form is expected to fall back to LargeIcon.
        userKey.SetValue("View", CInt(View.SmallIcon))
        form = Start()
        Assert.Equal(View.LargeIcon, form.ListView1.View)
        Assert.True(form.LargeIconsToolStripMenuItem.Checked)
    End Sub

    <Fact>
    Public Sub DoubleClickStartsAPlainEntry()
        AddEntry("tool", 1, "Tool", MakeProgram("tool"))
        Dim form As Toolbox = Start()
        ' A double-click on empty space must start nothing, so the .ran file holds only the run
        ' from the item.
        DoubleClick(form, Nothing)
        DoubleClick(form, form.ListView1.Items(0))
        AssertRan("tool", vbLf)
    End Sub

    <Fact>
    Public Sub DoubleClickRunsACmdLineEntryThroughCmdWithTheTypedArguments()
        MakeProgram("cmd.exe")
        ' The space in the path checks quoting: the script must receive /opt/my tool as one
        ' argument.
        AddEntry("tool", 1, "Tool", "/opt/my tool", "True")
        Dim form As Toolbox = Start()
        ' Cancel and an empty answer must run nothing; only -v file runs, split into two
        ' arguments.
        For Each typed As String In {Nothing, "", "-v file"}
            Answer(typed)
            DoubleClick(form, form.ListView1.Items(0))
        Next
        AssertRan("cmd.exe", "/k" & vbLf & "/opt/my tool" & vbLf & "-v" & vbLf & "file" & vbLf)
    End Sub

    <Theory>
    <InlineData("Add Features.exe")>
    <InlineData("Remove Features.exe")>
    Public Sub FileMenuStartsTheFeatureProgramAndCloses(ByVal program As String)
        ' Named exactly as the menu item starts it, space and .exe included.
        MakeProgram(program)
        Dim form As Toolbox = Start()
        If program.StartsWith("Add") Then form.AddProgramsToolStripMenuItem.PerformClick() Else form.RemoveProgramsToolStripMenuItem.PerformClick()
        Assert.True(form.IsDisposed)
        AssertRan(program, vbLf)
    End Sub

    <Fact>
    Public Sub HelpMenuOpensTheReleaseNotes()
        MakeProgram("xdg-open")
        Start().ReadReleaseNotesToolStripMenuItem.PerformClick()
        ' The file name must arrive as a single argument despite its space.
        AssertRan("xdg-open", "Release Notes.doc" & vbLf)
    End Sub

    <Fact>
    Public Sub AboutShowsTheAboutForm()
        Start().AboutToolStripMenuItem.PerformClick()
        ' Single fails unless exactly one About form is open.
        Dim about As About = Application.OpenForms.OfType(Of About)().Single()
        Assert.True(about.Visible)
        Assert.Equal("About DRABETEC Toolbox", about.Text)
        about.OKButton.PerformClick()
        Assert.True(about.IsDisposed)
    End Sub
End Class
