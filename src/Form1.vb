''' <summary>
''' The form takes one binary image and a list of TPC files, and writes each TPC file out as a new
''' ".bin" file. That file holds the binary padded to 65536 bytes, followed by the TPC bytes.
''' BinaryName carries the chosen binary path from selection to generation. Choosing a binary
''' enables adding TPC files, and adding them enables generation. Each list row shows a status
''' sub-item that reads "Waiting" until its output is written.
''' </summary>
Public Class Form1

    Private BinaryName As String

    Private Sub BinaryDialog_FileOk(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles BinaryDialog.FileOk

        Dim BinInfo As System.IO.FileInfo
        BinInfo = My.Computer.FileSystem.GetFileInfo(Me.BinaryDialog.FileName)

        ' Files larger than 66000 bytes are refused, and BinaryName keeps whatever path it held
        ' before.
        If BinInfo.Length > 66000 Then
            MsgBox("The file you selected does not appear to be a valid TiOS Binary. Please select a TiOS binary to proceed.")
            Exit Sub
        End If

        BinaryName = Me.BinaryDialog.FileName
        Me.SelectTiosButton.Text = "Binary Selected"
        Me.AddTPCButton.Enabled = True
    End Sub

    Private Sub SelectTiosButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SelectTiosButton.Click
        BinaryDialog.ShowDialog()
    End Sub

    Private Sub AddTPCButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AddTPCButton.Click
        TPCDialog.ShowDialog()
    End Sub

    Private Sub TPCDialog_FileOk(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TPCDialog.FileOk
        Dim chosenfile As String

        Dim i As Integer = 0
        For Each chosenfile In Me.TPCDialog.FileNames

            Me.FilesToConvert.Items.Add(Me.TPCDialog.FileNames(i))
            i = i + 1

        Next


        i = 0

        For Each item In Me.FilesToConvert.Items
            Me.FilesToConvert.Items(i).SubItems.Add("Waiting")
            i = i + 1
        Next

        ' Rows are deduplicated by their ToString text, keeping the first row seen for each key.
        ' Refilling the list from Hashtable values does not preserve the original row order.
        Dim lvlDuplicates As New Hashtable()

        Dim lvt As ListViewItem
        Dim strLVT As String
        For Each lvt In Me.FilesToConvert.Items
            strLVT = lvt.ToString()
            If Not (lvlDuplicates.ContainsKey(strLVT) = True) Then
                lvlDuplicates.Add(strLVT, lvt)
            End If
        Next
        Me.FilesToConvert.Items.Clear()
        For Each lvt In lvlDuplicates.Values
            Me.FilesToConvert.Items.Add(lvt)
        Next

        Me.GenerateFilesButton.Enabled = True


    End Sub

    Private Sub FilesToConvert_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles FilesToConvert.MouseClick

        'if right-button pressed
        If e.Button = Windows.Forms.MouseButtons.Right Then
            'show popup menu at current mouse position
            ContextMenu.Show(MousePosition)
        End If

    End Sub

    Private Sub RemoveItemToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RemoveItemToolStripMenuItem.Click
        ' Index 0 is removed repeatedly because each Remove shrinks the SelectedItems collection.
        While FilesToConvert.SelectedItems.Count > 0
            FilesToConvert.SelectedItems(0).Remove()
        End While
    End Sub

    Private Sub GenerateFilesButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GenerateFilesButton.Click
        Dim binFile() As Byte
        binFile = My.Computer.FileSystem.ReadAllBytes(BinaryName)

        ' Setting the upper bound to 65535 gives exactly 65536 bytes. For example, a 40000-byte
        ' binary gets 25536 zero bytes appended, so the TPC data always starts at offset 65536.
        ReDim Preserve binFile(65535)

        Dim tpcFile() As Byte
        Dim i As Integer

        ' i starts at 0 and advances with the loop to address the same row by index.
        For Each f In Me.FilesToConvert.Items
            tpcFile = My.Computer.FileSystem.ReadAllBytes(Me.FilesToConvert.Items(i).Text)
            Dim newname As String = Me.FilesToConvert.Items(i).Text + ".bin"
            ' Writing with append False first replaces any existing output file, and the second
            ' write appends the TPC bytes after the padded binary.
            My.Computer.FileSystem.WriteAllBytes(newname, binFile, False)
            My.Computer.FileSystem.WriteAllBytes(newname, tpcFile, True)
            Me.FilesToConvert.Items(i).SubItems(1).Text = "Done"
            i = i + 1
        Next

        MsgBox("Each TPC file has been merged with the firmware (BIN) you provided. You may now distribute the resulting BIN files.")

    End Sub

    Private Sub Command1_Click()

    End Sub

End Class
