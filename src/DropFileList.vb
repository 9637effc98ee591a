''' <summary>
''' A user control that collects file paths dropped onto it or onto its ListBox1, lets the ctmDelete
''' click handler remove selected entries, and returns the paths as string arrays. DragEnter accepts
''' only file-drop data, and DragDrop appends the paths. The overloads and properties all read
''' through gfnc_strFileList.
''' </summary>
<System.Drawing.ToolboxBitmap(GetType(DropFileList), "uctDropFileList.bmp")> _
Public Class DropFileList

#Region "ドラッグ＆ドロップ機能"

    Public Sub New()

        ' この呼び出しはデザイナーで必要です。
        InitializeComponent()

        ' InitializeComponent() 呼び出しの後で初期化を追加します。
        Me.ListBox1.Items.Clear()

    End Sub

    Private Sub uctDropFile_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles Me.DragDrop, ListBox1.DragDrop
        Dim strNewFiles() As String  '追加するファイル名
        Dim i As Integer

        ' Each dropped path is appended in drop order; a path already in the list is added again,
        ' not merged.
        strNewFiles = CType(e.Data.GetData(DataFormats.FileDrop, False), String())
        With Me.ListBox1
            For i = 0 To strNewFiles.Length - 1
                .Items.Add(strNewFiles(i))
            Next
        End With
    End Sub
    ''' <summary>
    ''' Handling both the control and ListBox1 lets a drop land on either surface; non-file data
    ''' gets None, so no drop is raised for it.
    ''' </summary>
    Private Sub uctDropFile_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles Me.DragEnter, ListBox1.DragEnter
        If (e.Data.GetDataPresent(DataFormats.FileDrop)) Then
            e.Effect = DragDropEffects.Copy
        Else
            e.Effect = DragDropEffects.None
        End If
    End Sub
#End Region

#Region "ListBoxの初期化処理"
    ''' <summary>
    ''' ListBox1の中身をクリアする
    ''' </summary>
    Public Sub gfnc_blnListClear()
        Try
            ListBox1.Items.Clear()
        Catch ex As Exception

        End Try
    End Sub
#End Region

#Region "選択されているファイル名配列を返す"

    ''' <summary>
    ''' すべてのファイル名配列を返す
    ''' </summary>
    ''' <returns>ファイル名の文字列配列</returns>
    ''' <remarks>項目がない場合、戻り値はNothing</remarks>
    Public Function gfnc_strFileList() As String()
        Return gfnc_strFileList(False)
    End Function
    ''' <summary>
    ''' With blnSelect False, every item is copied; with True, only selected ones, packed from index
    ''' 0 by cnt. If nothing qualifies, buf stays Nothing rather than an empty array, e.g. items
    ''' A,B,C with B selected give {B}.
    ''' </summary>
    Public Function gfnc_strFileList(ByVal blnSelect As Boolean) As String()

        Dim buf As String() = Nothing
        Dim cnt As Integer = 0
        Dim i As Integer

        If (ListBox1.Items.Count > 0) Then
            For i = 0 To ListBox1.Items.Count - 1
                If (blnSelect) Then
                    If ListBox1.GetSelected(i) Then
                        'ファイル名の入れ直し
                        ReDim Preserve buf(cnt)
                        buf(cnt) = CType(ListBox1.Items(i), String)
                        'カウントを進める
                        cnt += 1
                    End If
                Else
                    ' Here i equals cnt would, since every item is taken, so buf ends with Count
                    ' elements.
                    ReDim Preserve buf(i)
                    buf(i) = CType(ListBox1.Items(i), String)
                End If

            Next
        End If
        gfnc_strFileList = buf

    End Function

    Public ReadOnly Property FileName() As String()
        Get
            Return gfnc_strFileList(False)
        End Get
    End Property

    Public ReadOnly Property FileName(ByVal blnSelect As Boolean) As String()
        Get
            Return gfnc_strFileList(blnSelect)
        End Get
    End Property

#End Region

#Region "選択されている項目を除外する"
    Private Sub ctmDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ctmDelete.Click

        Dim i As Integer

        If Me.ListBox1.SelectedItems.Count > 0 Then
            ' Walking down keeps lower indices valid after RemoveAt shifts later items up, e.g.
            ' with items 0..3 and 1,3 selected, removing 3 then 1 leaves 0,2.
            For i = Me.ListBox1.Items.Count - 1 To 0 Step -1
                If Me.ListBox1.GetSelected(i) Then
                    'インデックスiの項目を削除
                    Me.ListBox1.Items.RemoveAt(i)
                End If
            Next
        End If

    End Sub
#End Region

#Region "ファイル欄のListBoxの要素の選択状態を設定する"

    ''' <summary>
    ''' ファイル欄のListBox要素がブール値どおり選択モードになる
    ''' </summary>
    ''' <param name="blnSelect">
    ''' True:ファイル欄のListBoxが、選択状態になる
    ''' False:ファイル欄のListBoxが、非選択状態になる
    ''' </param>
    Public Sub gsub_setAllSelect(ByVal blnSelect As Boolean)
        Dim i As Integer
        ' On an empty list the loop does nothing.
        For i = 0 To ListBox1.Items.Count - 1
            Me.ListBox1.SetSelected(i, blnSelect)
        Next
    End Sub

#End Region
End Class
