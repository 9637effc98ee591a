''' <summary>
''' DropFileList の各機能を、ホストのフォームが使うとおりに試す。
''' ドラッグはリストボックス(コントロール唯一の子)か、コントロール自身へ IDropTarget 経由で渡す。
''' </summary>
Public Class DropFileListTests

    ''' <summary>
    ''' Relies on the list box being the control's only child, at index zero.
    ''' </summary>
    Private Shared Function gfnc_lstBox(ByVal uct As DropFileList) As ListBox
        Return CType(uct.Controls(0), ListBox)
    End Function

    Private Shared Function gfnc_dragArgs(ByVal data As DataObject) As DragEventArgs
        ' Key state and coordinates are zero, all effects are allowed, and the effect starts as
        ' None, so whatever Effect holds afterwards was set by the handler.
        Return New DragEventArgs(data, 0, 0, 0, DragDropEffects.All, DragDropEffects.None)
    End Function

    ''' <summary>ファイルをリストボックスへドロップする</summary>
    Private Shared Sub gsub_drop(ByVal uct As DropFileList, ByVal ParamArray strFiles() As String)
        ' Casting to IDropTarget lets the test call the drag handlers directly, without an
        ' operating-system drag loop.
        Dim target As IDropTarget = gfnc_lstBox(uct)
        Dim e As DragEventArgs = gfnc_dragArgs(New DataObject(DataFormats.FileDrop, strFiles))
        target.OnDragEnter(e)
        ' Proves DragEnter accepted the file data before the drop is delivered.
        Assert.Equal(DragDropEffects.Copy, e.Effect)
        target.OnDragDrop(e)
    End Sub

    <Fact>
    Public Sub ドロップしたファイルが順に重複ありで追加される()
        Dim uct As New DropFileList()
        gsub_drop(uct, "/tmp/a.txt", "/tmp/b.txt")
        gsub_drop(uct, "/tmp/a.txt")
        ' The second drop appends rather than merging, so duplicates and drop order are both kept.
        Assert.Equal({"/tmp/a.txt", "/tmp/b.txt", "/tmp/a.txt"}, uct.FileName)

        ' コントロール自身へのファイル以外のドラッグは受け付けない
        Dim e As DragEventArgs = gfnc_dragArgs(New DataObject(DataFormats.Text, "a.txt"))
        ' Presetting Copy means a None result proves the handler actively rejected the text data.
        e.Effect = DragDropEffects.Copy
        CType(uct, IDropTarget).OnDragEnter(e)
        Assert.Equal(DragDropEffects.None, e.Effect)
    End Sub

    <Fact>
    Public Sub 全ファイルと選択ファイルを返し_ないときはNothing()
        Dim uct As New DropFileList()
        ' An empty list yields Nothing rather than an empty array, for both the full and the
        ' selected request.
        Assert.Null(uct.gfnc_strFileList())
        Assert.Null(uct.FileName(True))

        gsub_drop(uct, "a", "b", "c")
        ' Items exist but none is selected, so the selected-only request still returns Nothing.
        Assert.Null(uct.gfnc_strFileList(True))
        gfnc_lstBox(uct).SetSelected(0, True)
        gfnc_lstBox(uct).SetSelected(2, True)
        Assert.Equal({"a", "b", "c"}, uct.gfnc_strFileList())
        ' Indices 0 and 2 give "a" and "c", returned in list order.
        Assert.Equal({"a", "c"}, uct.FileName(True))
    End Sub

    <Fact>
    Public Sub 除外は選択された項目だけを削除する()
        Dim uct As New DropFileList()
        gsub_drop(uct, "a", "b", "c", "d")
        Dim ctmDelete As ToolStripItem = gfnc_lstBox(uct).ContextMenuStrip.Items(0)
        Assert.Equal("除外(&D)", ctmDelete.Text)

        ' With nothing selected, the delete item removes nothing.
        ctmDelete.PerformClick()
        Assert.Equal({"a", "b", "c", "d"}, uct.FileName)

        gfnc_lstBox(uct).SetSelected(1, True)
        gfnc_lstBox(uct).SetSelected(2, True)
        ctmDelete.PerformClick()
        ' Items at indices 1 and 2 ("b", "c") are removed, leaving "a" and "d".
        Assert.Equal({"a", "d"}, uct.FileName)
    End Sub

    <Fact>
    Public Sub 全選択と全解除()
        Dim uct As New DropFileList()
        gsub_drop(uct, "a", "b")
        uct.gsub_setAllSelect(True)
        Assert.Equal({"a", "b"}, uct.FileName(True))
        uct.gsub_setAllSelect(False)
        Assert.Null(uct.FileName(True))
    End Sub

    <Fact>
    Public Sub クリアで一覧が空になる()
        Dim uct As New DropFileList()
        gsub_drop(uct, "a", "b")
        uct.gfnc_blnListClear()
        ' After clearing, FileName returns Nothing, the same as for a new control.
        Assert.Null(uct.FileName)
    End Sub

    <Fact>
    Public Sub ツールボックスのアイコンは16x16()
        ' GetImage loads the bitmap named by the type's ToolboxBitmap attribute; the test requires
        ' it to exist and be 16 by 16.
        Dim attr As System.Drawing.ToolboxBitmapAttribute = Attribute.GetCustomAttribute(GetType(DropFileList), GetType(System.Drawing.ToolboxBitmapAttribute))
        Dim img As System.Drawing.Image = attr.GetImage(GetType(DropFileList))
        Assert.NotNull(img)
        Assert.Equal(New System.Drawing.Size(16, 16), img.Size)
    End Sub

End Class
