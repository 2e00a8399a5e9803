' Lists the levels of drawing files dropped onto the grid and opens a chosen drawing in
' MicroStation with the picked levels shown or their elements selected. A drop starts a hidden
' MicroStation session and reads each new .dgn, .dwg or .dxf file's levels into grid rows through
' GetLevelInfo. It then quits the session, and VisibleLevel filters the rows by the file combo box
' and the hide-unused option. cboFilePath keeps full paths alongside cboFile's short names, so a
' path already listed is skipped. Opening puts a visible session in MSApp, and window and column
' settings are saved to My.Settings on close and restored on load.
Imports System.IO

Public Class Main
    ''' <summary>
    ''' Shared session: drag-drop sets it hidden and quits it after reading, while tsiOpen_Click
    ''' replaces it with a visible one that stays open; GetLevelInfo and SelectByLevel use whichever
    ''' is current.
    ''' </summary>
    Private MSApp As MicroStationDGN.Application

    Private TMP_FILE As String = "LayerList.dgn"

    ''' <summary>
    ''' Holds the full path of each loaded file. FindStringExact on it stops a file dropped again
    ''' from adding a second set of rows.
    ''' </summary>
    Private cboFilePath As ComboBox = New ComboBox

    Public Sub New()
        InitializeComponent()
        ' tsiOpen_Click has no Handles clause, so it is wired up here.
        AddHandler tsiOpen.Click, AddressOf tsiOpen_Click
    End Sub

    Private Sub Main_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        '*** 設定の読込み
        Me.Size = My.Settings.MainSize
        Me.Location = My.Settings.MainLocation
        Me.TopMost = My.Settings.MainTopMost

        Me.tsiTopMost.Checked = Me.TopMost
        Me.cmiHideNoUseLevel.Checked = My.Settings.NoUseHide
        Me.cmiID.Checked = My.Settings.IDVisible
        Me.cmiFilePath.Checked = My.Settings.FilePathVisible
        Me.cmiColor.Checked = My.Settings.ColorBisible
        Me.cmiLineStyle.Checked = My.Settings.LineStyleVisible
        Me.cmiWeight.Checked = My.Settings.WeightVisible
        Me.cmiDescription.Checked = My.Settings.DescriptionVisible
        Me.cmiInUse.Checked = My.Settings.InUseVisible
        Me.cmiLibrary.Checked = My.Settings.LibraryVisible
        Me.cmiDisplay.Checked = My.Settings.DisplayVisible
        Me.cmiLock.Checked = My.Settings.LockVisible
        Me.cmiFreeze.Checked = My.Settings.FreezeVisible
        Me.cmiPlot.Checked = My.Settings.PlotVisible

        Me.tsiDispVisible.Checked = My.Settings.DispVisible
        Me.tsiDispSelect.Checked = Not My.Settings.DispVisible

        ' Applies the restored menu checks to column visibility before the grid is first shown.
        Call Me.CheckStateChanged()

        ' The blank first entry means all files: VisibleLevel shows every file's rows when the
        ' combo text is empty.
        Me.cboFile.Items.Add("")

        ' DataGridViewColumn内で定義(デザイナ上ではContextMenuStripを選択できない為、処理を追加)
        Dim DGC As DataGridViewColumn
        ' The column header menu is attached in code, once per column, because the designer cannot
        ' assign it.
        For Each DGC In Me.dgList.Columns
            DGC.HeaderCell.ContextMenuStrip = Me.cmsGrid
        Next

    End Sub

    Private Sub Main_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        '*** 設定の保存
        My.Settings.MainSize = Me.Size
        My.Settings.MainLocation = Me.Location
        Me.TopMost = My.Settings.MainTopMost

        ' The top-most state is saved from the menu check.
        My.Settings.MainTopMost = Me.tsiTopMost.Checked

        My.Settings.NoUseHide = Me.cmiHideNoUseLevel.Checked
        My.Settings.IDVisible = Me.cmiID.Checked
        My.Settings.FilePathVisible = Me.cmiFilePath.Checked
        My.Settings.ColorBisible = Me.cmiColor.Checked
        My.Settings.LineStyleVisible = Me.cmiLineStyle.Checked
        My.Settings.WeightVisible = Me.cmiWeight.Checked
        My.Settings.DescriptionVisible = Me.cmiDescription.Checked
        My.Settings.InUseVisible = Me.cmiInUse.Checked
        My.Settings.LibraryVisible = Me.cmiLibrary.Checked
        My.Settings.DisplayVisible = Me.cmiDisplay.Checked
        My.Settings.LockVisible = Me.cmiLock.Checked
        My.Settings.FreezeVisible = Me.cmiFreeze.Checked
        My.Settings.PlotVisible = Me.cmiPlot.Checked

        ' Only this flag is stored; at load tsiDispSelect is set to its opposite, so the two stay
        ' exclusive.
        My.Settings.DispVisible = Me.tsiDispVisible.Checked

    End Sub

    Private Sub dgList_DragDrop(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles dgList.DragDrop
        Dim dragFileName() As String    'ドラッグされたファイル名の配列
        Dim i As Integer

        ' 処理時間計測
        Dim sw As Stopwatch = New Stopwatch
        '経過時間の測定を開始する
        sw.Start()

        'ドラッグアンドドロップされたファイル名を取得
        dragFileName = CType(e.Data.GetData(DataFormats.FileDrop), String())
        ' ファイル名のリスト（配列）をアルファベット順にソート
        Array.Sort(dragFileName)

        ' プログレスバー初期化
        Me.ssiProgress.Value = 0
        ' Maximum counts every dropped file, but Value only rises for files not already listed.
        Me.ssiProgress.Maximum = dragFileName.GetLength(0)
        Me.ssiProgress.Visible = True
        Me.ssiMessage.Text = "読み込み中です..."
        Me.ssMain.Refresh()

        ' --- ここから、とても時間のかかる処理 ---------------------
        MSApp = New MicroStationDGN.Application
        ' A fresh hidden session is created for each drop and used by GetLevelInfo for all files
        ' in it.
        MSApp.Visible = False

        ' Files are handled in sorted order, so their rows are appended alphabetically within one
        ' drop.
        For i = 0 To dragFileName.GetUpperBound(0)
            '同じ図面を読み込まないように
            If cboFilePath.FindStringExact(dragFileName(i)) < 0 Then
                ' ファイル名取得
                cboFilePath.Items.Add(dragFileName(i))
                ' Only the short name goes into cboFile, and rows are filtered by that name.
                ' Same-named files from different folders therefore appear together.
                cboFile.Items.Add(Path.GetFileName(dragFileName(i)))

                Me.ssiProgress.Value += 1
                Me.ssMain.Refresh()

                ' 拡張子がdgn・dwg・dxfの場合、レイヤ情報を取得する
                If Not (Path.GetExtension(dragFileName(i)).ToLower = ".dgn") And _
                    Not (Path.GetExtension(dragFileName(i)).ToLower = ".dwg") And _
                    Not (Path.GetExtension(dragFileName(i)).ToLower = ".dxf") Then

                Else
                    ' レイヤ情報取得
                    Call GetLevelInfo(dragFileName(i))

                End If
            End If
        Next

        ' The session is quit once, after every file has been read.
        MSApp.Quit()

        ' レイヤを表示する
        Call VisibleLevel()
        Me.ssiProgress.Visible = False
        ' --- ここまで、とても時間のかかる処理 ---------------------

        '経過時間の測定を終了する
        sw.Stop()
        ssiMessage.Text = "読み込みが完了しました(" & sw.ElapsedMilliseconds & "ms)"

    End Sub

    Private Sub dgList_DragEnter(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles dgList.DragEnter
        ' ファイルのみ受け付ける
        If e.Data.GetDataPresent(DataFormats.FileDrop) Then
            ' Only file drops are accepted; anything else shows the no-drop cursor.
            e.Effect = DragDropEffects.Move
        Else
            e.Effect = DragDropEffects.None
        End If
    End Sub

    Private Sub GetLevelInfo(ByVal fileName As String)
        Dim DF As MicroStationDGN.DesignFile
        Dim ACTIVE_LEVEL As Font
        Dim LEVEL As MicroStationDGN.Level
        Dim LEVELS As MicroStationDGN.Levels
        Dim CNT As Integer

        ' Rows are appended after existing ones, so dgiID equals the row index across all files.
        ' For example, with 12 rows present, a file with 3 levels fills rows 12 to 14 with IDs 12
        ' to 14.
        CNT = dgList.RowCount
        ' One bold font object is shared by every active-level row of this file.
        ACTIVE_LEVEL = New Font(dgList.Font.FontFamily, dgList.Font.Size, FontStyle.Bold)

        DF = MSApp.OpenDesignFile(fileName, False, MicroStationDGN.MsdV7Action.msdV7ActionAsk)
        LEVELS = DF.Levels

        For Each LEVEL In LEVELS
            ' The row must exist before its cells can be written, so the count grows by one per
            ' level.
            dgList.RowCount += 1
            dgList("dgiID", CNT).Value = CNT
            dgList("dgiNo", CNT).Value = LEVEL.Number
            dgList("dgiFileName", CNT).Value = Path.GetFileName(fileName)
            dgList("dgiFilePath", CNT).Value = fileName
            dgList("dgiLevel", CNT).Value = LEVEL.Name
            dgList("dgiColor", CNT).Value = LEVEL.ElementColor
            dgList("dgiLineStyle", CNT).Value = LEVEL.ElementLineStyle.Name
            dgList("dgiWeight", CNT).Value = LEVEL.ElementLineWeight
            ' This value drives the hide-unused rule in VisibleLevel.
            dgList("dgiInUse", CNT).Value = LEVEL.IsInUse
            dgList("dgiPlot", CNT).Value = LEVEL.Plot
            dgList("dgiFreeze", CNT).Value = LEVEL.IsFrozen
            dgList("dgiLock", CNT).Value = LEVEL.IsLocked
            dgList("dgiDisplay", CNT).Value = LEVEL.IsDisplayed
            dgList("dgiLibrary", CNT).Value = LEVEL.IsFromLevelLibrary
            dgList("dgiDescription", CNT).Value = LEVEL.Description
            ' アクティブレイヤの場合、選択色の背景色を変更、文字を太文字にする
            If LEVEL.IsActive Then
                dgList.Rows(CNT).DefaultCellStyle.SelectionBackColor = Color.DarkCyan
                dgList.Rows(CNT).DefaultCellStyle.ForeColor = Color.DarkCyan
                dgList.Rows(CNT).DefaultCellStyle.Font = ACTIVE_LEVEL
            End If

            CNT += 1
        Next

    End Sub

    Private Sub cboFile_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboFile.SelectedIndexChanged
        VisibleLevel()
    End Sub

    Private Sub cmiHideNoUseLevel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmiHideNoUseLevel.Click
        Call VisibleLevel()
    End Sub

    Private Sub VisibleLevel()
        ' レイヤ情報を表示する
        Dim dr As DataGridViewRow

        For Each dr In dgList.Rows
            ' A row belongs to the current view if its short file name matches the combo text or
            ' the combo is blank. Otherwise it is hidden regardless of use.
            If (dr.Cells.Item("dgiFileName").Value.ToString = cboFile.Text) Or (cboFile.Text.Length = 0) Then
                ' ファイル毎で表示・非表示を決定
                If dr.Cells.Item("dgiInUse").Value Then
                    dr.Visible = True
                Else
                    dr.Visible = Not cmiHideNoUseLevel.Checked
                End If
            Else
                dr.Visible = False
            End If
        Next dr

    End Sub


    ''' <summary>
    ''' Every column-menu change goes through one handler that re-applies all column visibilities.
    ''' </summary>
    Private Sub CheckStateChanged_Event(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmiID.Click, _
        cmiColor.CheckStateChanged, cmiLineStyle.CheckStateChanged, cmiDescription.CheckStateChanged, cmiLibrary.CheckStateChanged, _
        cmiPlot.CheckStateChanged, cmiFreeze.CheckStateChanged, cmiDisplay.CheckStateChanged, cmiFilePath.CheckStateChanged, _
        cmiLock.CheckStateChanged, cmiInUse.CheckStateChanged, cmiWeight.CheckStateChanged

        ' チェックボックスの選択状態に合わせて、表示を変更する
        Call Me.CheckStateChanged()
    End Sub

    Private Sub CheckStateChanged()
        ' Each column's visibility follows its menu check. The No, file name and level columns are
        ' not changed here.
        dgiID.Visible = cmiID.Checked
        dgiFilePath.Visible = cmiFilePath.Checked

        dgiColor.Visible = cmiColor.Checked
        dgiLineStyle.Visible = cmiLineStyle.Checked
        dgiWeight.Visible = cmiWeight.Checked

        dgiDescription.Visible = cmiDescription.Checked

        dgiInUse.Visible = cmiInUse.Checked
        dgiLibrary.Visible = cmiLibrary.Checked
        dgiDisplay.Visible = cmiDisplay.Checked
        dgiLock.Visible = cmiLock.Checked
        dgiFreeze.Visible = cmiFreeze.Checked
        dgiPlot.Visible = cmiPlot.Checked


    End Sub

    Private Sub tsiClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsiClear.Click
        ' Clearing returns both combo boxes to their load-time state, blank entry included, so the
        ' all-files view still works.
        dgList.RowCount = 0
        cboFilePath.Items.Clear()
        cboFile.Items.Clear()
        cboFile.Items.Add("")
    End Sub

    Private Sub dgList_SelectionChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dgList.SelectionChanged
        ' Opening needs at least one selected row.
        If dgList.SelectedRows.Count > 0 Then
            tsiOpen.Enabled = True
        Else
            tsiOpen.Enabled = False
        End If
    End Sub

    Private Sub tsiTopMost_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsiTopMost.Click
        Me.TopMost = Me.tsiTopMost.Checked
    End Sub

    Private Sub tsiHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsiHelp.Click
        Try
            ' The help PDF is looked up beside the executable; on any failure the full exception
            ' text is shown.
            Process.Start(IO.Path.Combine(My.Application.Info.DirectoryPath, "Torisetsu.pdf"))
        Catch ex As Exception
            MessageBox.Show(ex.ToString)
        End Try
    End Sub

    Private Sub tsiDispSelect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsiDispSelect.Click
        ' These two items act as a pair of option buttons, one checked at a time.
        tsiDispSelect.Checked = True
        tsiDispVisible.Checked = False
    End Sub

    Private Sub tsiDispVisible_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsiDispVisible.Click
        tsiDispSelect.Checked = False
        tsiDispVisible.Checked = True
    End Sub

    Private Sub tsiOpen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim filePath As String
        Dim LEVEL As MicroStationDGN.Level
        Dim dr As DataGridViewRow

        ' カレント行の図面を MicroStation で開く(ユーザーが続けて作業するので終了しない)
        MSApp = New MicroStationDGN.Application
        MSApp.Visible = True
        ' The current row decides which drawing opens; selected rows from other files are ignored
        ' below.
        filePath = dgList.CurrentRow.Cells.Item("dgiFilePath").Value
        MSApp.OpenDesignFile(filePath, False, MicroStationDGN.MsdV7Action.msdV7ActionAsk)

        ' 表示式の場合、選択したレイヤ以外を非表示にする
        If tsiDispVisible.Checked Then
            ' In display mode every level of the active model is hidden first, so only the
            ' selected ones end up shown.
            For Each LEVEL In MSApp.ActiveModelReference.Levels
                LEVEL.IsDisplayed = False
            Next
        End If

        ' 開いた図面の選択行のみ(他の図面の行は対象外)
        For Each dr In dgList.SelectedRows
            ' Rows are matched by full path, not short name, so a same-named file from another
            ' folder is skipped.
            If dr.Cells.Item("dgiFilePath").Value = filePath Then
                If tsiDispVisible.Checked Then
                    ' The level is looked up by the name shown in the grid.
                    MSApp.ActiveModelReference.Levels.Item(dr.Cells.Item("dgiLevel").Value).IsDisplayed = True
                Else
                    ' 選択式の場合、レイヤ上の要素を選択する
                    Call SelectByLevel(dr.Cells.Item("dgiLevel").Value)
                End If
            End If
        Next dr
    End Sub

    Private Sub SelectByLevel(ByVal levelName As String)
        Dim scan_crit As MicroStationDGN.ElementScanCriteria = New MicroStationDGN.ElementScanCriteria
        Dim elm_enum As MicroStationDGN.ElementEnumerator

        ' All levels are excluded first so the scan returns only elements on the named level.
        scan_crit.ExcludeAllLevels()
        scan_crit.IncludeLevel(MSApp.ActiveModelReference.Levels.Item(levelName))
        ' The scan covers the active model only, and each element found is added to the selection.
        elm_enum = MSApp.ActiveModelReference.Scan(scan_crit)

        While elm_enum.MoveNext()
            MSApp.ActiveModelReference.SelectElement(elm_enum.Current, True)
        End While
    End Sub

    Private Sub SelectByLevel(ByVal atta As MicroStationDGN.Attachment, ByVal level As MicroStationDGN.Level)
        Dim scan_crit As MicroStationDGN.ElementScanCriteria = New MicroStationDGN.ElementScanCriteria
        Dim elm_enum As MicroStationDGN.ElementEnumerator

        scan_crit.ExcludeAllLevels()
        scan_crit.IncludeLevel(level)
        ' This overload scans the given attachment instead of the active model, yet selects the
        ' elements through the active model.
        elm_enum = atta.Scan(scan_crit)

        While elm_enum.MoveNext()
            MSApp.ActiveModelReference.SelectElement(elm_enum.Current, True)
        End While
    End Sub
End Class
