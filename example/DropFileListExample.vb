''' <summary>
''' DropFileList をホストする例。ファイルをドロップし、下のコントロールから公開メンバーを呼ぶ。
''' </summary>
Public Class DropFileListExample
    Inherits Form

    Private uctFiles As New ZenvaVex.DropFileList With {.Dock = DockStyle.Fill}
    Private WithEvents chkAllSelect As New CheckBox With {.Text = "すべて選択", .AutoSize = True}
    Private WithEvents btnClear As New Button With {.Text = "クリア", .AutoSize = True}
    Private WithEvents btnSelected As New Button With {.Text = "選択ファイル", .AutoSize = True}

    Public Sub New()
        Dim pnlButtons As New FlowLayoutPanel With {.Dock = DockStyle.Bottom, .AutoSize = True}
        pnlButtons.Controls.AddRange(New Control() {chkAllSelect, btnClear, btnSelected})
        Me.Text = "DropFileList の例"
        ' Added before the bottom panel, so WinForms docks the panel first and the fill-docked
        ' list takes only the space left above it.
        Me.Controls.Add(uctFiles)
        Me.Controls.Add(pnlButtons)
    End Sub

    Private Sub chkAllSelect_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles chkAllSelect.CheckedChanged
        ' Checking the box selects every listed file and unchecking deselects them all; selecting
        ' items by hand does not change the box.
        uctFiles.gsub_setAllSelect(chkAllSelect.Checked)
    End Sub

    Private Sub btnClear_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnClear.Click
        uctFiles.gfnc_blnListClear()
    End Sub

    Private Sub btnSelected_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnSelected.Click
        ' With True only the selected paths come back, and Nothing, not an empty array, when none
        ' are selected, hence the check before joining.
        Dim strFiles() As String = uctFiles.FileName(True)
        If strFiles Is Nothing Then
            MessageBox.Show("選択されているファイルはありません。")
        Else
            MessageBox.Show(String.Join(Environment.NewLine, strFiles))
        End If
    End Sub

    ''' <summary>
    ''' Single-threaded apartment is required for OLE drag and drop, which the file list depends on.
    ''' </summary>
    <STAThread>
    Public Shared Sub Main()
        Application.EnableVisualStyles()
        Application.Run(New DropFileListExample())
    End Sub

End Class
