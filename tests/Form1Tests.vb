Imports System.IO

' Goes through Form1 as the program joins it: Form1_Load attaches to the Solid Edge stand-in, whose
' open documents are the lines of the session file that SOLIDEDGE_SESSION names. One class, so the
' tests, which share that variable, don't run in parallel.
Public Class Form1Tests
    Implements IDisposable

    ''' <summary>
    ''' xUnit builds a new instance for each test, so each test gets its own random temp folder for
    ''' parts, set files and the session file, and Dispose removes it afterwards.
    ''' </summary>
    Private ReadOnly folder As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
    Private ReadOnly sessionFile As String = Path.Combine(folder, "session.txt")

    ' Makes an existing file for each name ("A/one.par") and returns its full path.
    Private Function Part(ByVal name As String) As String
        Dim full = Path.Combine(folder, name)
        ' The subfolder ("A" for "A/one.par") is created first, because WriteAllText fails when
        ' the directory does not exist.
        Directory.CreateDirectory(Path.GetDirectoryName(full))
        File.WriteAllText(full, String.Empty)
        Return full
    End Function

    Private Function Start(ByVal ParamArray openDocuments As String()) As Form1
        Directory.CreateDirectory(folder)
        File.WriteAllLines(sessionFile, openDocuments)
        Environment.SetEnvironmentVariable("SOLIDEDGE_SESSION", sessionFile)
        Dim form As New Form1
        form.Show()
        Return form
    End Function

    Private Shared Function List(ByVal form As Form1) As ListView
        Return CType(form.Controls("lvFiles"), ListView)
    End Function

    ' Each row as "File Name|Path|checked".
    Private Shared Function Rows(ByVal form As Form1) As String()
        ' SubItems(1) is the Path column, and Checked turns into "True" or "False", so a row reads
        ' like "one.par|/tmp/x/A|True".
        Return List(form).Items.Cast(Of ListViewItem).Select(Function(i) i.Text & "|" & i.SubItems(1).Text & "|" & i.Checked).ToArray()
    End Function

    ' Presses a button, answering its dialogs with the file name (Cancel for Nothing); returns the messages shown.
    Private Shared Function Press(ByVal form As Form1, ByVal button As String, Optional ByVal fileName As String = Nothing) As List(Of String)
        ' The answerer's timer starts before the click, so the dialogs the click opens modally are
        ' answered while PerformClick blocks; the messages it kept are returned once the click is
        ' done.
        Using answerer As New DialogAnswerer(fileName)
            CType(form.Controls(button), Button).PerformClick()
            Return answerer.Messages
        End Using
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        ' A recursive delete also removes the subfolders Part made and any set file a test wrote.
        If Directory.Exists(folder) Then Directory.Delete(folder, True)
    End Sub

    <Fact>
    Public Sub Start_ListsOpenFilesInFoldersChecked()
        Dim one = Part("A/one.par"), two = Part("B/two.asm")
        Using form = Start(one, "nofolder.par", two)
            ' The relative "nofolder.par" gives no row, and the other two keep the session order,
            ' each split into name and folder and checked.
            Assert.Equal({"one.par|" & Path.GetDirectoryName(one) & "|True", "two.asm|" & Path.GetDirectoryName(two) & "|True"}, Rows(form))
        End Using
    End Sub

    <Fact>
    Public Sub SaveSet_WritesCheckedRows_NoneChecked()
        Dim one = Part("A/one.par"), two = Part("B/two.asm"), three = Part("A/three.psm")
        Dim setFile = Path.Combine(folder, "checked.set")
        Using form = Start(one, two, three)
            ' Unchecking two.asm leaves one.par and three.psm, both in folder A; the expected
            ' lines join folder and name with a backslash.
            List(form).Items(1).Checked = False
            Assert.Equal({"Set of Checked Files Saved!"}, Press(form, "btnSave", setFile))
            Dim dirA = Path.GetDirectoryName(one)
            Assert.Equal({dirA & "\one.par", dirA & "\three.psm"}, File.ReadAllLines(setFile))

            Dim noneFile = Path.Combine(folder, "none.set")
            For Each item As ListViewItem In List(form).Items
                item.Checked = False
            Next
            ' With nothing checked, the save reports "No Files Checked!" and writes no file, even
            ' though the dialog was given a name.
            Assert.Equal({"No Files Checked!"}, Press(form, "btnSave", noneFile))
            Assert.False(File.Exists(noneFile))
        End Using
    End Sub

    <Fact>
    Public Sub LoadSet_ListsSetFilesChecked_CancelKeepsList()
        Dim one = Part("A/one.par"), two = Part("B/two.asm"), three = Part("A/three.psm")
        Dim dirA = Path.GetDirectoryName(one), dirB = Path.GetDirectoryName(two)
        Dim setFile = Path.Combine(folder, "saved.set")
        ' The set file holds one full path per line; loading it replaces the session's one.par,
        ' keeping the file's order and checking every row.
        File.WriteAllLines(setFile, {dirB & "\two.asm", dirA & "\three.psm"})
        Using form = Start(one)
            Press(form, "btnLoad", setFile)
            Dim loaded = {"two.asm|" & dirB & "|True", "three.psm|" & dirA & "|True"}
            Assert.Equal(loaded, Rows(form))

            ' No file name makes the answerer press Cancel, so the list must stay as it was
            ' loaded.
            Press(form, "btnLoad")
            Assert.Equal(loaded, Rows(form))
        End Using
    End Sub

    <Fact>
    Public Sub Open_OpensCheckedFilesNotYetOpen_ReportsMovedFile()
        Dim moved = Part("A/moved.par"), one = Part("A/one.par"), two = Part("B/two.asm")
        Using form = Start(moved, one, two)
            ' After the form lists all three as checked, moved.par is deleted and the session is
            ' cut to two.asm alone: two.asm is already open, one.par must be opened, and moved.par
            ' must be reported.
            File.Delete(moved)
            File.WriteAllLines(sessionFile, {two})
            Dim dirA = Path.GetDirectoryName(one)
            Assert.Equal({"Could not open " & dirA & "\moved.par!"}, Press(form, "btnOpen"))
            Assert.Equal({two, dirA & "\one.par"}, File.ReadAllLines(sessionFile))
        End Using
    End Sub

    <Fact>
    Public Sub Refresh_ShowsSessionsOpenFiles()
        Dim one = Part("A/one.par"), two = Part("B/two.asm")
        Using form = Start(one)
            ' The session changes after Load; Refresh must read it again to show two.asm.
            File.AppendAllText(sessionFile, two & Environment.NewLine)
            Press(form, "btnRefresh")
            Assert.Equal({"one.par", "two.asm"}, Rows(form).Select(Function(r) r.Split("|"c)(0)))

            ' An empty session file means no open documents, so Refresh must clear the list.
            File.WriteAllText(sessionFile, String.Empty)
            Press(form, "btnRefresh")
            Assert.Empty(Rows(form))
        End Using
    End Sub

    <Fact>
    Public Sub KeepOnTop_SetsTopMost()
        Using form = Start(Part("A/one.par"))
            Dim box = CType(form.Controls("chkTopMost"), CheckBox)
            ' Setting Checked in code must set TopMost both ways, with no button press and no
            ' dialog.
            box.Checked = False
            Assert.False(form.TopMost)
            box.Checked = True
            Assert.True(form.TopMost)
        End Using
    End Sub

End Class
