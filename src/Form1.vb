Option Strict On
Option Explicit On
Imports System.IO
Imports System.Runtime.InteropServices

Public Class Form1

    Private oApp As SolidEdgeFramework.Application
    Private oDocs As SolidEdgeFramework.Documents
    Private sCaption As String = "Get-Set-Go"

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        On Error Resume Next
        ' Attaches to an already running Solid Edge instance and never starts one. Because errors
        ' are ignored, a failed attach leaves oApp as Nothing and the check below ends the
        ' program.
        oApp = CType(Marshal.GetActiveObject("SolidEdge.Application"), SolidEdgeFramework.Application)

        If oApp Is Nothing Then
            MessageBox.Show("Solid Edge must be running!", sCaption, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End
        End If

        oDocs = oApp.Documents

        If oDocs.Count > 0 Then
            ListAllFiles()
        Else
            Exit Sub
        End If

    End Sub

    Private Sub ListAllFiles()
        Dim sFileName As String = String.Empty
        Dim sFilePath As String = String.Empty

        Dim oItem As ListViewItem

        'Enumerate through Solid Edge Active Documents
        For Each oDoc As SolidEdgeFramework.SolidEdgeDocument In oDocs
            sFileName = oDoc.FullName
            sFilePath = System.IO.Path.GetDirectoryName(sFileName)

            ' Documents whose name has no directory part are skipped, so only files with a folder
            ' path are listed.
            If Not sFilePath = String.Empty Then
                'Add File Name to List with Label
                oItem = lvFiles.Items.Add(System.IO.Path.GetFileName(oDoc.FullName))

                'Add File Path as SubItem Text
                oItem.SubItems.Add(System.IO.Path.GetDirectoryName(oDoc.FullName))
            End If

        Next

        'Loop through all Items and 'Check' it
        For Each oItem In lvFiles.Items
            ' Every listed file starts ticked.
            oItem.Checked = True
        Next

        'Resize columns for best fit
        lvFiles.AutoResizeColumn(0, ColumnHeaderAutoResizeStyle.ColumnContent)
        lvFiles.AutoResizeColumn(1, ColumnHeaderAutoResizeStyle.ColumnContent)
    End Sub

#Region "Buttons"

    Private Sub chkTopMost_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkTopMost.CheckedChanged
        ' The checkbox starts checked, matching the form's initial TopMost setting.
        Me.TopMost = chkTopMost.Checked
    End Sub

    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        End
    End Sub

    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        System.Diagnostics.Process.Start("http://www.zenrilio.com/index.htm")
    End Sub

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        Dim oFile As StreamWriter
        Dim oItem As ListViewItem

        If lvFiles.CheckedItems.Count < 1 Then
            MessageBox.Show("No Files Checked!", sCaption, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        Dim sSetFileName As String = String.Empty
        Dim oSaveFileDialog As New System.Windows.Forms.SaveFileDialog
        oSaveFileDialog.Title = "Save Set"
        oSaveFileDialog.Filter = "Solid Edge Set File (*.set)|*.set"
        oSaveFileDialog.ShowDialog()
        sSetFileName = oSaveFileDialog.FileName

        ' Cancelling the dialog leaves FileName empty, so nothing is written.
        If sSetFileName = String.Empty Then Exit Sub

        ' CreateText overwrites an existing set file of the same name.
        oFile = File.CreateText(sSetFileName)

        For Each oItem In lvFiles.Items
            If oItem.Checked Then
                ' Each line holds one full path: the Path column, a backslash, then the File Name.
                ' For example, "C:\Parts" and "a.par" give "C:\Parts\a.par", and "C:\" and "a.par"
                ' give "C:\a.par". Load splits this back into the two columns, and Open rebuilds it
                ' the same way.
                oFile.WriteLine(oItem.SubItems(1).Text.TrimEnd("\"c) & "\" & oItem.Text)
            End If
        Next

        oFile.Close()
        oFile.Dispose()

        'Check if file Exists
        If File.Exists(sSetFileName) Then
            MessageBox.Show("Set of Checked Files Saved!", sCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If

    End Sub

    Private Sub btnLoad_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLoad.Click
        'LOAD Set
        'Clear ListView
        'Parse List returned from Dialog

        On Error Resume Next

        Dim sSetFileName As String = String.Empty
        Dim sFileName As String = String.Empty
        Dim sFilePath As String = String.Empty

        Dim oList As List(Of String)
        Dim oItem As ListViewItem
        Dim oOpenFileDialog As OpenFileDialog
        Dim oFile As StreamReader
        Dim sLine As String

        oOpenFileDialog = New OpenFileDialog
        oOpenFileDialog.Title = "Open Set"
        oOpenFileDialog.Filter = "Solid Edge Set File (*.set)|*.set"
        oOpenFileDialog.Multiselect = False
        oOpenFileDialog.CheckFileExists = True
        oOpenFileDialog.ShowDialog()

        sSetFileName = oOpenFileDialog.FileName

        ' Cancelling leaves FileName empty, and the current list is kept.
        If sSetFileName = String.Empty Then Exit Sub

        'Read Set File and add items to List
        oFile = New StreamReader(sSetFileName)

        Using oFile
            sLine = oFile.ReadLine
            oList = New List(Of String)

            ' ReadLine returns Nothing at the end of the file, which ends the loop.
            Do While Not sLine Is Nothing
                oList.Add(sLine)
                sLine = oFile.ReadLine
            Loop
        End Using

        ' A set file that can't be read is reported, and the current list is kept.
        If Err.Number <> 0 Then
            MessageBox.Show("Could not read " & sSetFileName & "!", sCaption, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        'Clear List
        lvFiles.Items.Clear()

        'Set NAME and PATH from Saved Set
        If oList.Count > 0 Then

            For Each sFile As String In oList

                ' Split each stored path back into name and folder, the same two columns
                ' ListAllFiles builds.
                sFileName = System.IO.Path.GetFileName(sFile)
                sFilePath = System.IO.Path.GetDirectoryName(sFile)

                ' A line that isn't a valid path is skipped rather than listed under the
                ' previous line's name and folder.
                If Err.Number <> 0 Then
                    Err.Clear()
                    Continue For
                End If

                'Add File Name to List with Label
                oItem = lvFiles.Items.Add(sFileName)

                'Add File Path as SubItem Text
                oItem.SubItems.Add(sFilePath)

            Next

        End If

        'Loop through all Items and 'Check' it
        If lvFiles.Items.Count > 0 Then
            For Each oItem In lvFiles.Items
                oItem.Checked = True
            Next

            'Resize columns for best fit
            lvFiles.AutoResizeColumn(0, ColumnHeaderAutoResizeStyle.ColumnContent)
            lvFiles.AutoResizeColumn(1, ColumnHeaderAutoResizeStyle.ColumnContent)
        End If

    End Sub

    Private Sub btnOpen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOpen.Click
        Dim sItemPath = String.Empty
        Dim oItem As ListViewItem

        If lvFiles.CheckedItems.Count < 1 Then
            MessageBox.Show("No Files Checked!", sCaption, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        For Each oItem In lvFiles.Items
            If oItem.Checked Then
                sItemPath = oItem.SubItems(1).Text.TrimEnd("\"c) & "\" & oItem.Text

                ' Files already open in the session are not opened a second time. A file that
                ' can't be opened, say moved or deleted since the set was saved, is reported and
                ' the other checked files are still opened.
                If Not IsFileOpen(sItemPath) Then
                    Try
                        oDocs.Open(sItemPath)
                    Catch
                        MessageBox.Show("Could not open " & sItemPath & "!", sCaption, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    End Try
                End If

            End If
        Next

    End Sub

    Private Function IsFileOpen(ByVal sFileToCheck As String) As Boolean
        Dim bIsFileOpen As Boolean = False

        'Check if a File is open

        For Each oDoc As SolidEdgeFramework.SolidEdgeDocument In oDocs
            ' The match ignores case and surrounding spaces, so "C:\A.PAR" and "c:\a.par " count
            ' as the same open document.
            If oDoc.FullName.ToUpper.Trim = sFileToCheck.ToUpper.Trim Then
                bIsFileOpen = True
                Exit For
            End If
        Next

        Return bIsFileOpen
    End Function

    Private Sub btnRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRefresh.Click

        'clear ListView before Listing Active Docs
        lvFiles.Items.Clear()

        ' With no open documents the cleared list stays empty.
        If oDocs.Count > 0 Then
            ListAllFiles()
        End If

    End Sub

#End Region

End Class
