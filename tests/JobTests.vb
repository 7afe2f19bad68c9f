''' <summary>
''' Exercises the BinMerger main window by driving its controls directly instead of through a user.
''' Each test gets its own temporary folder, which Dispose deletes along with every file MakeFile
''' wrote there. Choose fills a file dialog's private file list by reflection and raises FileOk, so
''' the form's handler runs without a modal dialog. ClosingMessages runs an action while a timer
''' closes each modal form that opens, and counts the closures so a test can check how many messages
''' were shown.
''' </summary>
Public Class JobTests
    Implements IDisposable

    ''' <summary>
    ''' Created when the test object is built, so each test works in a fresh, randomly named folder
    ''' under the system temp path.
    ''' </summary>
    Private ReadOnly Folder As String = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())).FullName

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Deletes recursively, so generated outputs such as "a.tpc.bin" are removed along with the
        ' inputs.
        Directory.Delete(Folder, True)
    End Sub

    ' Makes a file of the given bytes in this test's folder and returns its path.
    Private Function MakeFile(ByVal name As String, ByVal bytes() As Byte) As String
        Dim filePath As String = Path.Combine(Folder, name)
        File.WriteAllBytes(filePath, bytes)
        Return filePath
    End Function

    ' Stands in for the modal file dialog: sets the chosen files, then raises the dialog's own FileOk.
    Private Shared Sub Choose(ByVal dialog As FileDialog, ByVal ParamArray paths() As String)
        ' The files are stored in the order passed, so the form's handler sees them unsorted
        ' unless it sorts them itself.
        GetType(FileDialog).GetField("fileNames", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).SetValue(dialog, paths)
        GetType(FileDialog).GetMethod("OnFileOk", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(dialog, New Object() {New ComponentModel.CancelEventArgs()})
    End Sub

    ' Runs the action while a timer closes each message box it opens; returns how many were closed.
    Private Shared Function ClosingMessages(ByVal action As Action) As Integer
        Dim closed As Integer = 0
        ' A Windows Forms timer ticks only while messages are being pumped, such as inside a modal
        ' loop the action starts.
        Dim closer As New Timer With {.Interval = 100}
        AddHandler closer.Tick, Sub()
                                    For Each open As Form In Application.OpenForms
                                        ' Closes one modal form per tick, so two messages opened
                                        ' back to back take two ticks and count as 2.
                                        If open.Modal Then
                                            closed += 1
                                            open.Close()
                                            Exit For
                                        End If
                                    Next
                                End Sub
        closer.Start()
        action()
        closer.Stop()
        Return closed
    End Function

    Private Function ShownForm() As BinMerger.Form1
        Dim form As New BinMerger.Form1()
        form.Show()
        Return form
    End Function

    <Fact>
    Public Sub StartOpensTheMainWindow()
        Dim seen As Form = Nothing
        Dim visible As Boolean
        Dim closer As New Timer With {.Interval = 500}
        AddHandler closer.Tick, Sub()
                                    ' The timer is stopped first so the check runs once; closing
                                    ' the window ends Application.Run and lets the asserts below
                                    ' run.
                                    closer.Stop()
                                    seen = Application.OpenForms(Application.OpenForms.Count - 1)
                                    visible = seen.Visible
                                    seen.Close()
                                End Sub
        closer.Start()
        BinMerger.My.MyProject.Application.Run(New String() {})

        Assert.True(visible)
        Assert.IsType(Of BinMerger.Form1)(seen)
        Assert.Equal("Alderia BinMerger", seen.Text)
        Assert.NotNull(seen.Icon)
    End Sub

    <Fact>
    Public Sub SelectBinaryEnablesStepTwoUnlessTooLarge()
        Dim form As BinMerger.Form1 = ShownForm()

        ' New Byte(66000) holds 66001 bytes: one message box, and the button text and step two
        ' stay unchanged.
        Assert.Equal(1, ClosingMessages(Sub() Choose(form.BinaryDialog, MakeFile("big.bin", New Byte(66000) {}))))
        Assert.Equal("Select TiOS Binary", form.SelectTiosButton.Text)
        Assert.False(form.AddTPCButton.Enabled)

        ' 66000 bytes are accepted silently and unlock adding TPC files.
        Assert.Equal(0, ClosingMessages(Sub() Choose(form.BinaryDialog, MakeFile("tios.bin", New Byte(65999) {}))))
        Assert.Equal("Binary Selected", form.SelectTiosButton.Text)
        Assert.True(form.AddTPCButton.Enabled)
        form.Close()
    End Sub

    <Fact>
    Public Sub AddTpcFilesListsEachPathOnceSorted()
        Dim form As BinMerger.Form1 = ShownForm()
        Dim first As String = MakeFile("a.tpc", New Byte(9) {})
        Dim second As String = MakeFile("b.tpc", New Byte(9) {})

        ' Passing b before a, then a again, checks that the list ends up sorted and ignores the
        ' repeated path.
        Choose(form.TPCDialog, second, first)
        Choose(form.TPCDialog, first)

        Assert.Equal(2, form.FilesToConvert.Items.Count)
        Assert.Equal(first, form.FilesToConvert.Items(0).Text)
        Assert.Equal(second, form.FilesToConvert.Items(1).Text)
        For Each row As ListViewItem In form.FilesToConvert.Items
            Assert.Equal("Waiting", row.SubItems(1).Text)
        Next
        Assert.True(form.GenerateFilesButton.Enabled)
        form.Close()
    End Sub

    <Fact>
    Public Sub RightClickMenuRemovesTheSelectedFiles()
        Dim form As BinMerger.Form1 = ShownForm()
        Dim kept As String = MakeFile("b.tpc", New Byte(9) {})
        Choose(form.TPCDialog, MakeFile("a.tpc", New Byte(9) {}), kept, MakeFile("c.tpc", New Byte(9) {}))

        form.FilesToConvert.Items(0).Selected = True
        form.FilesToConvert.Items(2).Selected = True
        ' Raises the list's MouseClick with the right button at (5, 5) so the form's own handler
        ' decides whether to show the menu.
        GetType(Control).GetMethod("OnMouseClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(form.FilesToConvert, New Object() {New MouseEventArgs(MouseButtons.Right, 1, 5, 5, 0)})
        Assert.True(form.ContextMenu.Visible)
        form.RemoveItemToolStripMenuItem.PerformClick()

        Assert.Equal(1, form.FilesToConvert.Items.Count)
        Assert.Equal(kept, form.FilesToConvert.Items(0).Text)
        form.Close()
    End Sub

    <Fact>
    Public Sub GenerateWritesPaddedFirmwareThenEachTpc()
        Dim form As BinMerger.Form1 = ShownForm()
        Dim firmware() As Byte = {1, 2, 3}
        Dim tpcs As Byte()() = {New Byte() {7, 8}, New Byte() {9}}
        Choose(form.BinaryDialog, MakeFile("tios.bin", firmware))
        ' The oversized pick is rejected, so the 3-byte firmware chosen just before stays
        ' selected.
        Assert.Equal(1, ClosingMessages(Sub() Choose(form.BinaryDialog, MakeFile("big.bin", New Byte(66000) {}))))
        Choose(form.TPCDialog, MakeFile("a.tpc", tpcs(0)), MakeFile("b.tpc", tpcs(1)))

        Assert.Equal(1, ClosingMessages(AddressOf form.GenerateFilesButton.PerformClick))

        For i As Integer = 0 To 1
            ' Relies on the sorted list, where a.tpc is row 0 and b.tpc is row 1, matching the
            ' order of tpcs.
            Dim merged() As Byte = File.ReadAllBytes(form.FilesToConvert.Items(i).Text + ".bin")
            ' The upper bound 65535 + n gives 65536 + n bytes. For a.tpc that is 65538 bytes: 1,
            ' 2, 3 at the start, zeros up to 65535, then 7 and 8.
            Dim expected(65535 + tpcs(i).Length) As Byte
            firmware.CopyTo(expected, 0)
            tpcs(i).CopyTo(expected, 65536)
            Assert.Equal(expected, merged)
            Assert.Equal("Done", form.FilesToConvert.Items(i).SubItems(1).Text)
        Next
        form.Close()
    End Sub

End Class
