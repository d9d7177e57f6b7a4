Imports System.IO
Imports System.Windows.Forms
Imports WindowsApplication1
Imports Xunit

Public Class Form1Tests
    Implements IDisposable

    ''' <summary>
    ''' Each test gets a fresh random folder under the temp path, because xUnit builds a new
    ''' instance of the class for every test; the folder itself is only created once MakeFile writes
    ''' into it.
    ''' </summary>
    Private ReadOnly root As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Tests that never call MakeFile leave no folder behind, so the existence check keeps
        ' Dispose from throwing; the delete is recursive so backup targets made under root go with
        ' it.
        If Directory.Exists(root) Then Directory.Delete(root, True)
    End Sub

    ''' <summary>
    ''' Looks the control up by its Name among the form's own top-level controls only; a missing
    ''' name yields Nothing, so a renamed control shows up as a NullReferenceException in the test.
    ''' </summary>
    Private Shared Function Ctl(Of T As Control)(form As Form, name As String) As T
        Return CType(form.Controls(name), T)
    End Function

    ''' <summary>
    ''' Creates any missing parent folders first, so a path such as "one/two/d.LOG" works, and
    ''' returns the full path so callers can compare it with what the form lists.
    ''' </summary>
    Private Function MakeFile(relative As String, Optional content As String = "") As String
        Dim full As String = Path.Combine(root, relative)
        Directory.CreateDirectory(Path.GetDirectoryName(full))
        File.WriteAllText(full, content)
        Return full
    End Function

    Private Shared Sub Check(form As Form1, ParamArray exts() As String)
        Dim list As CheckedListBox = Ctl(Of CheckedListBox)(form, "CheckedListBox1")
        For Each ext As String In exts
            ' The text must match a list item exactly, upper case included; an unknown extension
            ' gives IndexOf -1, and SetItemChecked then throws.
            list.SetItemChecked(list.Items.IndexOf(ext), True)
        Next
    End Sub

    ' Answers the dialogs the program opens modal on this thread: the first, its file dialog, gets
    ' the name, or is cancelled when the name is Nothing; each later one, a message box, is counted
    ' and closed.
    Private Shared Function Answer(form As Form, name As String) As List(Of Form)
        Dim notices As New List(Of Form)
        Dim picked As Boolean = False
        ' A Windows Forms timer ticks on the UI thread, and the modal dialog's message loop keeps
        ' pumping it, so the handler runs while PerformClick is still blocked inside the program.
        Dim timer As New Timer With {.Interval = 200}
        AddHandler timer.Tick, Sub()
                                   For Each dialog As Form In Application.OpenForms
                                       ' A message box that has been closed may still be listed
                                       ' for a moment, so dialogs that were already counted are
                                       ' skipped rather than counted twice.
                                       If dialog Is form OrElse Not dialog.Visible OrElse notices.Contains(dialog) Then Continue For
                                       If picked Then
                                           notices.Add(dialog)
                                           dialog.Close()
                                       ElseIf name Is Nothing Then
                                           picked = True
                                           dialog.Close()
                                       Else
                                           picked = True
                                           ' Assumes the file dialog opens with its name box
                                           ' focused; the accept button then confirms the path.
                                           dialog.ActiveControl.Text = name
                                           CType(dialog.AcceptButton, Button).PerformClick()
                                       End If
                                       ' Only one dialog is handled per tick, and the enumeration
                                       ' stops before closing a form can change OpenForms.
                                       Exit For
                                   Next
                               End Sub
        ' Tying the timer to the form stops the ticks once the test's Using block ends.
        AddHandler form.Disposed, Sub() timer.Dispose()
        timer.Start()
        ' The list is returned empty and only fills during the later click, so callers must read
        ' it after PerformClick returns.
        Return notices
    End Function

    <Fact>
    Public Sub Opening_lists_the_extensions_and_the_Documents_folder()
        Using form As New Form1()
            form.Show()
            Dim list As CheckedListBox = Ctl(Of CheckedListBox)(form, "CheckedListBox1")
            ' Both the order and the count of the twenty extensions are fixed here, and the other
            ' tests rely on this.
            Assert.Equal({"TXT", "DOC", "DOCX", "XLS", "XLSX", "PUB", "PPS", "PSD", "PDF", "HTML", "MHT", "MOV", "AVI", "PNG", "JPG", "BMP", "GIF", "TIF", "LOG", "MP3"}, list.Items.Cast(Of String)())
            Assert.True(list.CheckOnClick)
            Assert.Equal(Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments), Ctl(Of TextBox)(form, "TxtCopyVan").Text)
        End Using
    End Sub

    <Fact>
    Public Sub Select_All_checks_everything_and_a_second_click_unchecks_it()
        Using form As New Form1()
            form.Show()
            Dim list As CheckedListBox = Ctl(Of CheckedListBox)(form, "CheckedListBox1")
            Dim button As Button = Ctl(Of Button)(form, "CmdKiesAlles")
            ' The image is kept so the test can show that the click swaps it rather than merely
            ' leaving it set.
            Dim image As Drawing.Image = button.BackgroundImage
            button.PerformClick()
            Assert.Equal(20, list.CheckedItems.Count)
            Assert.Equal("Deselect All", Ctl(Of Label)(form, "lblselectall").Text)
            Assert.NotNull(button.BackgroundImage)
            Assert.NotSame(image, button.BackgroundImage)
            button.PerformClick()
            Assert.Equal(0, list.CheckedItems.Count)
            Assert.Equal("Select All", Ctl(Of Label)(form, "lblselectall").Text)
        End Using
    End Sub

    <Fact>
    Public Sub Zoek_lists_the_last_checked_extensions_files_from_every_level()
        MakeFile("a.TXT")
        MakeFile("one/b.TXT")
        MakeFile("f.PDF")
        ' Only the LOG paths are expected even though TXT is checked too, because the list ends up
        ' holding the results for the last checked extension.
        Dim logs() As String = {MakeFile("e.LOG"), MakeFile("one/c.LOG"), MakeFile("one/two/d.LOG")}
        Using form As New Form1()
            form.Show()
            Ctl(Of TextBox)(form, "TxtCopyVan").Text = root
            Check(form, "TXT", "LOG")
            Ctl(Of Button)(form, "CmdZoek").PerformClick()
            ' Both sides are sorted because the order in which folders are searched is not fixed.
            Assert.Equal(logs.OrderBy(Function(s) s), Ctl(Of ListBox)(form, "ListBox1").Items.Cast(Of String)().OrderBy(Function(s) s))
            ' The counters run on over both extensions: 2 + 3 files, 2 folders searched twice.
            Assert.Equal(" Files: 5", Ctl(Of Label)(form, "Label1").Text)
            Assert.Equal(" Directories: 4", Ctl(Of Label)(form, "Label2").Text)
        End Using
    End Sub

    <Fact>
    Public Sub Zoek_in_a_missing_folder_lists_nothing()
        Using form As New Form1()
            form.Show()
            ' Neither this folder nor root exists, so the search must cope with a missing start
            ' folder.
            Ctl(Of TextBox)(form, "TxtCopyVan").Text = Path.Combine(root, "missing")
            Check(form, "TXT")
            Ctl(Of Button)(form, "CmdZoek").PerformClick()
            Assert.Empty(Ctl(Of ListBox)(form, "ListBox1").Items)
        End Using
    End Sub

    <Fact>
    Public Sub Zoek_en_backup_copies_each_checked_extension_into_its_own_folder()
        ' Two files share the name N.TXT in different folders, so the second copy into the same
        ' TXT folder must be renamed to N(1).TXT; P.PDF stays unchecked and must get no folder.
        MakeFile("x/N.TXT", "first")
        MakeFile("y/z/N.TXT", "second")
        MakeFile("M.LOG", "log")
        MakeFile("P.PDF")
        Dim target As String = Path.Combine(root, "target")
        Using form As New Form1()
            form.Show()
            Ctl(Of TextBox)(form, "TxtCopyVan").Text = root
            Check(form, "TXT", "LOG")
            ' Answer has to be armed before the click, since the click does not return until the
            ' dialog is closed.
            Answer(form, target)
            Ctl(Of Button)(form, "cmdZoekCopy").PerformClick()
        End Using
        Assert.Equal({"LOG", "TXT"}, Directory.GetDirectories(target).Select(Function(d) Path.GetFileName(d)).OrderBy(Function(s) s))
        Assert.Equal("log", File.ReadAllText(Path.Combine(target, "LOG", "M.LOG")))
        Dim copies As String = Path.Combine(target, "TXT")
        Assert.Equal({"N(1).TXT", "N.TXT"}, Directory.GetFiles(copies).Select(Function(f) Path.GetFileName(f)).OrderBy(Function(s) s))
        ' Contents are sorted because which copy keeps the plain name depends on search order.
        Assert.Equal({"first", "second"}, Directory.GetFiles(copies).Select(Function(f) File.ReadAllText(f)).OrderBy(Function(s) s))
    End Sub

    <Fact>
    Public Sub Zoek_en_backup_cancelled_copies_nothing()
        MakeFile("M.MHT")
        Using form As New Form1()
            form.Show()
            Ctl(Of TextBox)(form, "TxtCopyVan").Text = root
            Check(form, "MHT")
            ' Nothing makes Answer cancel the folder dialog instead of filling it in.
            Answer(form, Nothing)
            Ctl(Of Button)(form, "cmdZoekCopy").PerformClick()
            Assert.Empty(Ctl(Of ListBox)(form, "ListBox1").Items)
        End Using
        ' Without a chosen folder the backup root would be the drive's root.
        Assert.False(Directory.Exists("\MHT"))
    End Sub

    <Fact>
    Public Sub Zoek_en_backup_reports_a_file_it_cannot_copy()
        Dim locked As String = MakeFile("N.TXT", "locked")
        MakeFile("O.TXT", "free")
        Dim target As String = Path.Combine(root, "target")
        ' FileShare.None keeps N.TXT locked for the whole run, so copying it must fail.
        Using form As New Form1(), hold As New FileStream(locked, FileMode.Open, FileAccess.ReadWrite, FileShare.None)
            form.Show()
            Ctl(Of TextBox)(form, "TxtCopyVan").Text = root
            Check(form, "TXT")
            Dim notices As List(Of Form) = Answer(form, target)
            Ctl(Of Button)(form, "cmdZoekCopy").PerformClick()
            Assert.Equal(1, notices.Count)
        End Using
        ' The failure skips only the locked file, and O.TXT is still copied.
        Assert.Equal({"O.TXT"}, Directory.GetFiles(Path.Combine(target, "TXT")).Select(Function(f) Path.GetFileName(f)))
    End Sub

    <Fact>
    Public Sub Zoek_en_backup_into_an_existing_file_reports_it()
        MakeFile("N.TXT")
        ' The chosen target is an existing file, not a folder, so making the extension folders
        ' beneath it fails and exactly one message box is expected.
        Dim picked As String = MakeFile("picked.LOG")
        Using form As New Form1()
            form.Show()
            Ctl(Of TextBox)(form, "TxtCopyVan").Text = root
            Check(form, "TXT", "LOG")
            Dim notices As List(Of Form) = Answer(form, picked)
            Ctl(Of Button)(form, "cmdZoekCopy").PerformClick()
            Assert.Equal(1, notices.Count)
        End Using
    End Sub

    <Fact>
    Public Sub Stop_ends_the_program()
        Dim exe As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "WindowsApplication1.exe")
        ' The program runs under mono as a separate process, because ending it inside the test
        ' host would end the tests too.
        Dim program As Process = Process.Start(New ProcessStartInfo("mono", """" & exe & """") With {.UseShellExecute = False})
        ' 200,620 lies inside the Stop button whether or not Mono scales the window to its font.
        Dim click As Process = Process.Start("xdotool", "search --sync --onlyvisible --name ^Form1$ sleep 1 mousemove --window %1 200 620 click 1")
        Try
            ' Thirty seconds allows for the window to appear, xdotool's one-second pause and the
            ' exit; exit code 0 means the Stop button ended the program normally.
            Assert.True(program.WaitForExit(30000))
            Assert.Equal(0, program.ExitCode)
        Finally
            ' Leftover processes are killed whatever the outcome, so a failed run leaves no window
            ' or xdotool behind.
            If Not program.HasExited Then program.Kill()
            If Not click.HasExited Then click.Kill()
        End Try
    End Sub
End Class
