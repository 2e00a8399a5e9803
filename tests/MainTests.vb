' レイヤリストの各機能(../shared/JOBS.md の J1～J11)を、プログラムが作る Main を通して確かめる
Public Class MainTests
    Implements IDisposable

    ' HEADER の $CLAYER が B。A は要素なし、B は要素 2 つ、C は要素 1 つ
    Private Const SAMPLE_DXF As String = "0 SECTION 2 HEADER 9 $ACADVER 1 AC1015 9 $CLAYER 8 B 0 ENDSEC " &
        "0 SECTION 2 TABLES 0 TABLE 2 LAYER 70 3 " &
        "0 LAYER 2 A 70 0 62 7 6 CONTINUOUS " &
        "0 LAYER 2 B 70 21 62 -3 6 DASHED 370 50 290 0 1001 APP 1000 説明 " &
        "0 LAYER 2 C 70 4 62 1 6 CONTINUOUS 0 ENDTAB 0 ENDSEC " &
        "0 SECTION 2 ENTITIES 0 LINE 8 B 10 0 0 CIRCLE 8 B 40 1 0 TEXT 8 C 1 X 0 ENDSEC 0 EOF"

    ''' <summary>
    ''' xUnit builds a new instance for each test, so every test gets its own random folder under
    ''' the temp path, and Dispose removes it afterwards.
    ''' </summary>
    Private m_Dir As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
    Private m_Form As Main
    ''' <summary>
    ''' This is the same object My.Settings returns, so values a test sets here are the ones the
    ''' program sees through My.Settings.
    ''' </summary>
    Private Settings As PD_LevelList.My.MySettings = PD_LevelList.My.MySettings.Default

    Public Sub New()
        Call Directory.CreateDirectory(m_Dir)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        If m_Form IsNot Nothing Then m_Form.Dispose()
        Call Directory.Delete(m_Dir, True)
        ' テストで変えた設定を戻す(保存はしない)
        Call Settings.Reload()
    End Sub

    Private Function ShowMain() As Main
        m_Form = New Main
        m_Form.Show()
        Return m_Form
    End Function

    ' テスト用の図面(DXF テキスト)を書く
    Private Function WriteDrawing(ByVal fileName As String, ByVal text As String) As String
        Dim filePath As String = Path.Combine(m_Dir, fileName)
        File.WriteAllText(filePath, String.Join(vbLf, text.Split(New Char() {" "c}, StringSplitOptions.RemoveEmptyEntries)))
        Return filePath
    End Function

    ' 一覧のドラッグ処理(dgList_DragEnter・dgList_DragDrop)を呼ぶ
    Private Sub DragTo(ByVal form As Main, ByVal handler As String, ByVal e As DragEventArgs)
        ' The drag handlers are private, so they are found by reflection and invoked with the grid
        ' as sender, as the grid's own events would be.
        GetType(Main).GetMethod(handler, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(form, New Object() {form.dgList, e})
    End Sub

    ' 一覧にファイルをドロップする
    Private Sub Drop(ByVal form As Main, ByVal ParamArray files() As String)
        Call DragTo(form, "dgList_DragDrop", New DragEventArgs(New DataObject(DataFormats.FileDrop, files), 0, 0, 0, DragDropEffects.All, DragDropEffects.None))
    End Sub

    Private Function Cells(ByVal row As DataGridViewRow) As Object()
        ' Gives cell values in column order, so the expected arrays in J2 must follow the grid's
        ' column order.
        Return row.Cells.Cast(Of DataGridViewCell).Select(Function(c) c.Value).ToArray()
    End Function

    Private Function VisibleLevels(ByVal form As Main) As String
        Dim names As String = ""
        Dim dr As DataGridViewRow
        For Each dr In form.dgList.Rows
            ' Each visible row adds a file:level token, for example a.dxf:B, and the final Trim
            ' drops the trailing space.
            If dr.Visible Then names &= dr.Cells.Item("dgiFileName").Value & ":" & dr.Cells.Item("dgiLevel").Value & " "
        Next
        Return names.Trim
    End Function

    <Fact>
    Public Sub J1_StartRestoresSettings()
        Dim form As Main

        Settings.IDVisible = True
        Settings.ColorBisible = False
        Settings.NoUseHide = True
        Settings.MainTopMost = True
        Settings.DispVisible = False
        Settings.MainSize = New Size(700, 500)

        ' My.Application と同じくメインフォームを作る
        GetType(PD_LevelList.My.MyApplication).GetMethod("OnCreateMainForm", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(PD_LevelList.My.MyProject.Application, Nothing)
        ' OnCreateMainForm set MainForm to the default Main instance, so this reads back that same
        ' form.
        form = PD_LevelList.My.MyProject.Forms.Main
        m_Form = form
        form.Show()

        Assert.Equal("レイヤリスト", form.Text)
        Assert.Equal(New Size(700, 500), form.Size)
        Assert.True(form.dgiID.Visible)
        Assert.False(form.dgiColor.Visible)
        Assert.True(form.dgiLineStyle.Visible)
        ' dgiLineStyle and dgiDescription were not set above, so these two checks rely on the
        ' stored or default settings.
        Assert.False(form.dgiDescription.Visible)
        Assert.True(form.cmiHideNoUseLevel.Checked)
        Assert.True(form.TopMost And form.tsiTopMost.Checked)
        Assert.False(form.tsiDispVisible.Checked)
        Assert.True(form.tsiDispSelect.Checked)
        Assert.Same(form.cmsGrid, form.dgiLevel.HeaderCell.ContextMenuStrip)
    End Sub

    <Fact>
    Public Sub J2_DropReadsLevelsOfNewDrawings()
        Dim form As Main = ShowMain()
        Dim a As String = WriteDrawing("a.dxf", SAMPLE_DXF)
        ' Swapping the header's "8 B" for "8 A" makes A the active layer of b.dgn; no entity line
        ' ends with "8 B 0 ENDSEC", so only the header changes.
        Dim b As String = WriteDrawing("b.dgn", SAMPLE_DXF.Replace("8 B 0 ENDSEC", "8 A 0 ENDSEC"))
        Dim note As String = WriteDrawing("c.txt", SAMPLE_DXF)
        Dim enter As New DragEventArgs(New DataObject(DataFormats.FileDrop, New String() {a}), 0, 0, 0, DragDropEffects.All, DragDropEffects.None)
        ' These args start with Effect Move and carry text, not files, so the check below shows
        ' that the handler actively sets None.
        Dim text As New DragEventArgs(New DataObject(DataFormats.Text, a), 0, 0, 0, DragDropEffects.All, DragDropEffects.Move)
        Dim row As DataGridViewRow

        ' ファイルだけを受け付ける
        Call DragTo(form, "dgList_DragEnter", enter)
        Call DragTo(form, "dgList_DragEnter", text)
        Assert.Equal(DragDropEffects.Move, enter.Effect)
        Assert.Equal(DragDropEffects.None, text.Effect)

        Call Drop(form, note, b, a)

        ' ファイル名順に読み、.txt は一覧に行を作らない
        Assert.Equal(6, form.dgList.RowCount)
        ' The combo holds an empty entry plus each dropped file name, c.txt included, while only
        ' a.dxf and b.dgn give rows, three each, six in all.
        Assert.Equal(New Object() {"", "a.dxf", "b.dgn", "c.txt"}, form.cboFile.Items.Cast(Of Object).ToArray())
        row = form.dgList.Rows(1)
        Assert.Equal(New Object() {0, 1, "a.dxf", a, "A", 7, "CONTINUOUS", 0, "", False, False, True, False, False, True}, Cells(form.dgList.Rows(0)))
        ' Layer B's "70 21" is 1 + 4 + 16, so the stub marks it frozen, locked and from the level
        ' library; "62 -3" gives colour 3 with display off, "290 0" turns plotting off, and the
        ' 1001 pair is ignored.
        Assert.Equal(New Object() {1, 2, "a.dxf", a, "B", 3, "DASHED", 50, "説明", True, True, False, True, True, False}, Cells(row))
        ' In the checked rows the first cell equals the row index, and the second is the stub's
        ' level number, which restarts at 1 for b.dgn.
        Assert.Equal(New Object() {3, 1, "b.dgn", b, "A"}, Cells(form.dgList.Rows(3)).Take(5).ToArray())

        ' アクティブレイヤの行(a.dxf は B、b.dgn は A)は太字・DarkCyan
        Assert.True(row.DefaultCellStyle.Font.Bold)
        Assert.Equal(Color.DarkCyan, row.DefaultCellStyle.ForeColor)
        Assert.True(form.dgList.Rows(3).DefaultCellStyle.Font.Bold)
        Assert.Null(form.dgList.Rows(0).DefaultCellStyle.Font)
        Assert.Matches("読み込みが完了しました\(\d+ms\)$", form.ssiMessage.Text)

        ' 読込み済みのパスは読み込まない
        Call Drop(form, a)
        Assert.Equal(6, form.dgList.RowCount)
        Assert.Equal(4, form.cboFile.Items.Count)
    End Sub

    <Fact>
    Public Sub J3_J4_FileFilterAndHideUnusedLevels()
        Dim form As Main = ShowMain()

        Call Drop(form, WriteDrawing("a.dxf", SAMPLE_DXF), WriteDrawing("b.dxf", SAMPLE_DXF))
        form.cboFile.SelectedItem = "b.dxf"
        Assert.Equal("b.dxf:A b.dxf:B b.dxf:C", VisibleLevels(form))

        ' 未使用レイヤ(A)を隠す。ファイルの絞込みと合わせて効く
        form.cmiHideNoUseLevel.PerformClick()
        Assert.Equal("b.dxf:B b.dxf:C", VisibleLevels(form))
        form.cboFile.SelectedItem = ""
        ' Choosing the empty entry clears the file filter and brings back a.dxf's rows, still
        ' without the unused A.
        Assert.Equal("a.dxf:B a.dxf:C b.dxf:B b.dxf:C", VisibleLevels(form))
        form.cmiHideNoUseLevel.PerformClick()
        ' A second click turns hiding off, so all six rows, two files by three layers, are visible
        ' again.
        Assert.Equal(6, VisibleLevels(form).Split(" "c).Length)
    End Sub

    <Fact>
    Public Sub J5_HeaderMenuShowsAndHidesColumns()
        Dim form As Main = ShowMain()

        ' cmiID は Click、他は CheckStateChanged で列に反映される
        form.cmiID.PerformClick()
        form.cmiColor.PerformClick()
        form.cmiPlot.PerformClick()
        ' Each click flips its column, so the second pair of clicks below reverses the first.
        Assert.True(form.dgiID.Visible)
        Assert.False(form.dgiColor.Visible)
        Assert.True(form.dgiPlot.Visible)
        form.cmiID.PerformClick()
        form.cmiColor.PerformClick()
        Assert.False(form.dgiID.Visible)
        Assert.True(form.dgiColor.Visible)
    End Sub

    <Fact>
    Public Sub J6_ClearEmptiesListAndAllowsDropAgain()
        Dim form As Main = ShowMain()
        Dim a As String = WriteDrawing("a.dxf", SAMPLE_DXF)

        Call Drop(form, a)
        form.tsiClear.PerformClick()
        Assert.Equal(0, form.dgList.RowCount)
        ' Clear leaves only the empty all-files entry, and dropping the same path again reloads
        ' it, so Clear also forgets which paths were loaded.
        Assert.Equal(New Object() {""}, form.cboFile.Items.Cast(Of Object).ToArray())

        Call Drop(form, a)
        Assert.Equal(3, form.dgList.RowCount)
    End Sub

    <Fact>
    Public Sub J7_J8_TopMostAndOpenModePair()
        Dim form As Main = ShowMain()

        form.tsiTopMost.PerformClick()
        Assert.True(form.TopMost)
        form.tsiTopMost.PerformClick()
        Assert.False(form.TopMost)

        form.tsiDispSelect.PerformClick()
        form.tsiDispSelect.PerformClick()
        ' After the two clicks select mode must be on and display mode off; clicking display mode
        ' then swaps both checks.
        Assert.True(form.tsiDispSelect.Checked)
        Assert.False(form.tsiDispVisible.Checked)
        form.tsiDispVisible.PerformClick()
        Assert.True(form.tsiDispVisible.Checked)
        Assert.False(form.tsiDispSelect.Checked)
    End Sub

    <Fact>
    Public Sub J9_OpenShowsOrSelectsTheSelectedLevels()
        Dim form As Main = ShowMain()
        Dim app As MicroStationDGN.Application
        Dim found As New List(Of String)
        Dim selected As MicroStationDGN.ElementEnumerator

        ' a.dxf の A・C と、b.dxf の B を選ぶ。開くのはカレント行の a.dxf
        Call Drop(form, WriteDrawing("a.dxf", SAMPLE_DXF), WriteDrawing("b.dxf", SAMPLE_DXF))
        form.dgList.ClearSelection()
        Assert.False(form.tsiOpen.Enabled)
        ' The indexer takes column then row, so this makes a cell of row 0, a.dxf's A, current.
        form.dgList.CurrentCell = form.dgList(1, 0)
        form.dgList.Rows(2).Selected = True
        form.dgList.Rows(4).Selected = True
        Assert.True(form.tsiOpen.Enabled)

        ' 表示式：選択したレイヤだけ表示
        form.tsiOpen.PerformClick()
        app = GetType(Main).GetField("MSApp", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(form)
        Assert.True(app.Visible)
        ' The stub lists levels in LAYER table order, so the array is A, B, C of a.dxf, the file
        ' of the current row.
        Assert.Equal(New Boolean() {True, False, True},
                     app.ActiveModelReference.Levels.Select(Function(l) l.IsDisplayed).ToArray())

        ' 選択式：選択したレイヤ上の要素(C の TEXT)だけ選択
        form.tsiDispSelect.PerformClick()
        form.tsiOpen.PerformClick()
        app = GetType(Main).GetField("MSApp", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(form)
        selected = app.ActiveModelReference.GetSelectedElements()
        While selected.MoveNext()
            found.Add(selected.Current.Level.Name)
        End While
        ' Of a.dxf's chosen layers only C has an element, the TEXT, and A has none; b.dxf's B is
        ' not in the opened drawing.
        Assert.Equal(New String() {"C"}, found.ToArray())
    End Sub

    <Fact>
    Public Sub J10_HelpPdfIsBesideTheProgram()
        Dim pdf As String = Path.Combine(Path.GetDirectoryName(GetType(Main).Assembly.Location), "Torisetsu.pdf")

        ' The file must be copied beside the test assembly, and every PDF starts with the %PDF
        ' signature.
        Assert.Equal("%PDF", File.ReadAllText(pdf).Substring(0, 4))
    End Sub

    <Fact>
    Public Sub J11_ClosingStoresStateForNextStart()
        Dim form As Main = ShowMain()

        ' 表示列(cmiDisplay)と表示式/選択式は別々に保存される
        form.cmiDisplay.PerformClick()
        form.cmiHideNoUseLevel.PerformClick()
        form.tsiTopMost.PerformClick()
        form.tsiDispSelect.PerformClick()
        ' Closing the modeless form also disposes it; the next ShowMain makes a fresh Main that
        ' must come back in the stored state.
        form.Close()

        form = ShowMain()
        Assert.True(form.cmiDisplay.Checked)
        Assert.True(form.dgiDisplay.Visible)
        Assert.True(form.cmiHideNoUseLevel.Checked)
        Assert.True(form.TopMost)
        Assert.True(form.tsiDispSelect.Checked)
        Assert.False(form.tsiDispVisible.Checked)
    End Sub

End Class
