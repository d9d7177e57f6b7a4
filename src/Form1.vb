' Searches a root folder and its subfolders for files with the checked extensions, and can copy
' every match into one folder per extension under a destination the user picks. Both buttons loop
' over the checked extensions in the same way: reset resultaten, fill it through the recursive
' ZoekBestanden, then show it in ListBox1. The copy button then reads ListBox1 back and copies
' each listed file, adding a numbered suffix when a name already exists. fiteller and dirteller
' are shared by every recursion level; only the copy button resets them, after each extension.
Imports System.IO

Public Class Form1
    Dim resultaten As List(Of String)
    ''' <summary>
    ''' Stored as Double, so the counts are shown with Double formatting in the labels.
    ''' </summary>
    Dim dirteller As Double = 0
    Dim fiteller As Double = 0
    Private Sub CmdStop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdStop.Click
        End
    End Sub
    Private Sub CmdZoek_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdZoek.Click
        ' ListBox1 is cleared on every pass, so after the loop it holds only the last checked
        ' extension's results.
        For i As Integer = 0 To CheckedListBox1.CheckedItems.Count - 1 Step 1
            ListBox1.Items.Add(CheckedListBox1.CheckedItems.Item(i))
            Cursor = Cursors.WaitCursor
            Refresh()
            ' A fresh list per extension keeps each pass's results separate, because ZoekBestanden
            ' only appends.
            resultaten = New List(Of String)
            If TxtCopyVan.Text = "" Then
                TxtCopyVan.Text = Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments)
            End If
            TxtCopyVan.Refresh()


            ZoekBestanden(TxtCopyVan.Text, CheckedListBox1.CheckedItems.Item(i).ToString)

            ListBox1.Items.Clear()
            ListBox1.Items.AddRange(resultaten.ToArray())


            Cursor = Cursors.Default
        Next
    End Sub


    ''' <summary>
    ''' Depth first: it adds this folder's matches, then recurses into each subfolder. For example,
    ''' extentie "PDF" gives the pattern "*.PDF". Any exception, such as a denied folder, ends the
    ''' scan of that folder and its remaining subfolders without a message, while files already
    ''' added stay in resultaten.
    ''' </summary>
    Private Sub ZoekBestanden(ByVal aDir As String, ByVal extentie As String)
        Try
            Dim dInfo As New DirectoryInfo(aDir)
            Dim bestanden() As FileInfo = dInfo.GetFiles("*." & extentie)
            Dim mappen() As DirectoryInfo = dInfo.GetDirectories
            For Each bestand As FileInfo In bestanden
                fiteller += 1
                resultaten.Add(bestand.FullName)
                Label1.Text = " Files: " & fiteller
            Next

            For Each map As DirectoryInfo In mappen
                dirteller += 1
                ZoekBestanden(map.FullName, extentie)
                ' Updated only after the subfolder's whole recursion returns.
                Label2.Text = " Directories: " & dirteller
            Next

        Catch ex As Exception
        End Try
        ' Explicit repaints let the counts show while the UI thread is busy in the loop.
        Label1.Refresh()
        Label2.Refresh()
    End Sub

    ''' <summary>
    ''' Fills the extension list and sets the default search root, which both buttons fall back to
    ''' when the box is empty.
    ''' </summary>
    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'Extensies
        Dim exts() As String = {"TXT", "DOC", "DOCX", "XLS", "XLSX", "PUB", "PPS", "PSD", "PDF", "HTML", "MHT", "MOV", "AVI", "PNG", "JPG", "BMP", "GIF", "TIF", "LOG", "MP3"}
        Me.CheckedListBox1.Items.AddRange(exts)
        CheckedListBox1.CheckOnClick = True

        If TxtCopyVan.Text = "" Then
            TxtCopyVan.Text = Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments)
        End If
    End Sub

    Private Sub cmdZoekCopy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdZoekCopy.Click
        ' The name picked in the file dialog is used as a folder by appending a backslash. Picking
        ' C:\Out\Backup gives C:\Out\Backup\, and then C:\Out\Backup\PDF\ for the PDF extension.
        LblBestandsnaam.Text = openfile()
        If LblBestandsnaam.Text = "" Then Exit Sub
        LblBestandsnaam.Text = LblBestandsnaam.Text + "\"

        If Directory.Exists(LblBestandsnaam.Text) Then

        Else

        End If

        For i As Integer = 0 To CheckedListBox1.CheckedItems.Count - 1 Step 1

            Dim Pathfile As String = LblBestandsnaam.Text + CheckedListBox1.CheckedItems.Item(i).ToString + "\"

            If Not Directory.Exists(Pathfile) Then
                Try
                    ' If one extension folder cannot be created, the whole copy run stops, and
                    ' later extensions are skipped.
                    MkDir(Pathfile)
                Catch ex As Exception
                    MsgBox(Pathfile & vbCrLf & ex.Message, MsgBoxStyle.Exclamation)
                    Exit Sub
                End Try
            End If


            'copy files from subdirectories to 1 dir
            ListBox1.Items.Add(CheckedListBox1.CheckedItems.Item(i))
            Cursor = Cursors.WaitCursor
            Refresh()
            resultaten = New List(Of String)
            If TxtCopyVan.Text = "" Then
                TxtCopyVan.Text = Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments)
            End If
            TxtCopyVan.Refresh()


            ZoekBestanden(TxtCopyVan.Text, CheckedListBox1.CheckedItems.Item(i).ToString)

            ListBox1.Items.Clear()
            ListBox1.Items.AddRange(resultaten.ToArray())

            Cursor = Cursors.Default


            Dim pathbestand As String = ""
            Dim teller As Integer = 0
            ' This reads back ListBox1, which was just filled from resultaten, so it must stay after
            ' the AddRange above. It holds only this extension's files.
            For j As Integer = 0 To ListBox1.Items.Count - 1 Step 1
                pathbestand = ListBox1.Items.Item(j).ToString

                Dim number = 0

                ' Every file lands flat in the extension folder, so same-named files from
                ' different subfolders collide here.
                Dim testfile As String = LblBestandsnaam.Text + CheckedListBox1.CheckedItems.Item(i).ToString + "\" + Path.GetFileName(pathbestand)

                Dim testFileBuf As String = testfile

                ' Probes names until one is free. If report.pdf exists it tries report(1).pdf,
                ' then report(2).pdf, and so on. Pathfile holds the same folder that testfile was
                ' built from.
                Do While My.Computer.FileSystem.FileExists(testFileBuf)
                    number += 1
                    testFileBuf = Pathfile & Path.GetFileNameWithoutExtension(testfile) & "(" & number.ToString & ")" & Path.GetExtension(testfile)
                Loop
                testfile = testFileBuf

                ' A copy that fails is reported, and the next file follows.
                copieren(pathbestand, testfile)
            Next
            ListBox1.Refresh()
            ' Resetting after each extension makes the labels count per extension during copying.
            fiteller = 0
            dirteller = 0

        Next
    End Sub


    ''' <summary>
    ''' Returns an empty string on cancel, which callers check for. CheckFileExists = False lets the
    ''' user type a name that does not exist yet, such as a new folder name.
    ''' </summary>
    Public Function openfile()
        Dim FD As New OpenFileDialog
        With FD
            .Filter = "Files (*.*)|*.*|All files (*.*)|*.*"
            .FilterIndex = 1
            .InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.Desktop)
            .Title = "Save file to .."
            .CheckFileExists = False
        End With
        If FD.ShowDialog() = DialogResult.OK Then
            Return FD.FileName
        Else
            Return ""
        End If
    End Function
    ''' <summary>
    ''' Errors are caught per file, so one failed copy does not end the loop in the caller.
    ''' </summary>
    Public Sub copieren(ByVal pathbestand As String, ByVal pathOpslagplaats As String)

        Try
            FileCopy(pathbestand, pathOpslagplaats)


        Catch ex As Exception
            MsgBox(pathbestand & vbCrLf & ex.Message, MsgBoxStyle.Exclamation)
        End Try

    End Sub
    Private Sub CmdCopieerVan_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim pathbestand As String = openfile()
        If Not pathbestand = "" Then
            TxtCopyVan.Text = pathbestand
        End If


    End Sub

    ''' <summary>
    ''' The label's text serves as the toggle state, so renaming it breaks the toggle.
    ''' </summary>
    Private Sub CmdKiesAlles_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdKiesAlles.Click
        If lblselectall.Text = "Select All" Then
            For i As Integer = 0 To CheckedListBox1.Items.Count - 1 Step 1
                CheckedListBox1.SetItemChecked(i, True)
                lblselectall.Text = "Deselect All"
                CmdKiesAlles.BackgroundImage = My.Resources.unselect
            Next
        Else
            For i As Integer = 0 To CheckedListBox1.Items.Count - 1 Step 1
                CheckedListBox1.SetItemChecked(i, False)
                lblselectall.Text = "Select All"
                CmdKiesAlles.BackgroundImage = My.Resources._select
            Next
        End If
    End Sub

End Class
