' Lets the user choose which account fields go into a tab-separated text export, and in what
' order, then writes the file. On Shown, GP_SetKomokuTable fills the grid from FP_MakeInfoTable2.
' Each row holds a checkbox, a display name and a hidden index into g_tblInfoTable2. The Up and
' Down buttons swap cell values between neighbouring rows, so the hidden index travels with its
' field. OK runs FP_CheckForm, asks for confirmation, then calls GP_ExportToText, which writes a
' header line and one FP_EditRecord line per record; when g_blnInfoTableUpd is set, FormClosed
' saves the order and the checks into My.Settings.
Option Strict Off
Option Explicit On

Imports System.IO
Imports VB = Microsoft.VisualBasic

Friend Class dlgExportText

	''' <summary>
	''' Highest grid column index; the loops run from 0 to this value, covering the checkbox, name
	''' and hidden index columns.
	''' </summary>
	Private Const g_cnsColMax As Integer = 2
	''' <summary>
	''' A single double-quote character, used to wrap field text that contains a line feed.
	''' </summary>
	Private Const g_cnsDC As String = """"

	''' <summary>
	''' Painted on every cell of a row whose field is Indispensable, meaning FP_CheckForm refuses to
	''' export while it is unchecked.
	''' </summary>
	Private ReadOnly g_colorNeedSel As Color = Color.FromArgb(255, 255, 204)

	Private g_objOmitDoubleClick As clsOmitDoubleClick2
	''' <summary>
	''' Passed to the clsOmitDoubleClick2 constructor; every button handler exits at once unless
	''' this is True.
	''' </summary>
	Private g_blnEnabledODC As Boolean = False ' ボタンのダブルクリック＆連打をふせぐか？

	Friend Sub New()
		MyBase.New()

		'この呼び出しは、Windows フォーム デザイナで必要です。
		InitializeComponent()

		If Not Me.DesignMode Then	'FP_Define*** はデザイン時にデータソース定義などで問題を起こすのを防ぐ
			' All grid and file-name control setup is skipped at design time.
			g_objOmitDoubleClick = New clsOmitDoubleClick2(Me, True, g_blnEnabledODC)

			With DGV_KOMOKU
				.AutoSize = False
				.AllowUserToResizeColumns = False
				.AllowUserToOrderColumns = False	' データグリッドビューの上辺をダブルクリックして列幅を整列させない
				.AllowUserToResizeRows = False
				.EnableHeadersVisualStyles = False  ' スタイル変更を許可
				.RowHeadersVisible = False          ' 左端ヘッダー列を消す
				.ColumnHeadersVisible = True        ' 上端ヘッダー行は表示する
				' ヘッダースタイル
				With .ColumnHeadersDefaultCellStyle
					.Alignment = DataGridViewContentAlignment.MiddleCenter
					.BackColor = Color.FromArgb(CType(238, Byte), CType(238, Byte), CType(238, Byte))
					.ForeColor = Color.Green
					.Font = New Font("ＭＳ Ｐゴシック", 9)
				End With

				.ReadOnly = False
				.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.DisableResizing
				.SelectionMode = DataGridViewSelectionMode.FullRowSelect

				'以下の七行「DataGridViewCheckBoxColumn を作る」はVB6チックなテクニック
				Dim objCheckBoxColumn As DataGridViewCheckBoxColumn
				' The checkbox column is added first so it becomes column 0; raising ColumnCount
				' to g_cnsColMax + 1 = 3 then appends two text columns for the name and the index.
				objCheckBoxColumn = New DataGridViewCheckBoxColumn
				.Columns.Add(objCheckBoxColumn)
				.ColumnCount = g_cnsColMax + 1
				With .Columns(0)
					.Width = 38
					.HeaderText = "出力"
					.AutoSizeMode = DataGridViewAutoSizeColumnMode.None 'ユーザーへの変更許可設定
					.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
					.SortMode = DataGridViewColumnSortMode.NotSortable	'列見出しのユーザークリックソート禁止
					.ReadOnly = False
				End With
				With .Columns(1)
					.Width = 400
					.HeaderText = "カラム名"
					.AutoSizeMode = DataGridViewAutoSizeColumnMode.None 'ユーザーへの変更許可設定
					.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
					.SortMode = DataGridViewColumnSortMode.NotSortable	'列見出しのユーザークリックソート禁止
					.ReadOnly = True
				End With
				' Column 2 holds the info-table position as a string; it stays hidden, but the
				' export, the check and the close logic all read it back with Integer.Parse.
				With .Columns(2)
					.Width = 40
					.HeaderText = "Index"
					.AutoSizeMode = DataGridViewAutoSizeColumnMode.None 'ユーザーへの変更許可設定
					.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
					.SortMode = DataGridViewColumnSortMode.NotSortable	'列見出しのユーザークリックソート禁止
					.ReadOnly = True
					.Visible = False
				End With
				.ColumnHeadersHeight = 18
			End With

			' Save mode with an overwrite prompt, so the user confirms replacing an existing file
			' before GP_ExportToText opens it.
			With CCN_FILENAME
				.Title = "エクスポートするテキストファイル名"
				.UseMode = TXT_FILENAME.e_UseMode.eSave
				.DialogTitle = "エクスポートするテキストファイル名"
				.FileFilter = "テキストファイル (*.txt;*.dat)|*.txt;*.dat|全てのファイル (*.*)|*.*"
				.DefaultExt = "TXT"
				.UseOverwritePrompt = True
			End With

			'ユーザ設定サイズでフォーム寸法調整
			modFormDpiMgr1.GP_AdjustFormSizeByDpi(Me)

		End If
	End Sub
	'
	'-------------------------------------------------------------------------------
	'
	Private Sub Form_Activated(sender As Object, e As EventArgs) Handles Me.Activated
		My.Application.TargetForm = Me
	End Sub
	Private Sub Form_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
		' The flag is set after a successful export in GP_ExportToText, which then closes the
		' form, so the layout is saved when that close runs.
		If g_blnInfoTableUpd Then
			Dim intRow As Integer = 0
			Dim intPos As Integer
			Dim intMax As Integer = DGV_KOMOKU.Rows.Count - 1
			' intIdx is indexed by original position and holds the grid row where that field now
			' sits; bytSel holds 1 or 0 per original position. Example with three rows whose
			' hidden indexes read 2,1,0 top to bottom: intIdx becomes {2,1,0} and strIdx
			' "2<Tab>1<Tab>0". The hidden indexes must form a permutation of 0..intMax for every
			' slot to be filled.
			Dim intIdx() As Integer = New Integer(intMax) {}
			Dim strIdx As String
			Dim strSel As String
			Dim bytSel() As Integer = New Integer(intMax) {}
			With DGV_KOMOKU
				For intRow = 0 To intMax
					With .Rows(intRow)
						intPos = Integer.Parse(CStr(.Cells(2).Value))
						intIdx(intPos) = intRow
						If .Cells(0).Value = True Then
							bytSel(intPos) = 1
						Else
							bytSel(intPos) = 0
						End If
					End With
				Next intRow
				' The first element is written without a leading tab and each later one is
				' prefixed with a tab.
				strIdx = intIdx(0).ToString
				strSel = bytSel(0).ToString
				For intRow = 1 To intMax
					strIdx &= vbTab & intIdx(intRow).ToString
					strSel &= vbTab & bytSel(intRow).ToString
				Next intRow
				My.Settings.TextExportSeq = strIdx
				My.Settings.TextExportSel = strSel
			End With
		End If

	End Sub
	Private Sub Form_Load(sender As Object, e As EventArgs) Handles Me.Load
		' The panel stays hidden until Shown has filled the grid.
		Me.Panel1.Visible = False
	End Sub
	Private Sub Form_Shown(sender As Object, e As EventArgs) Handles Me.Shown
		Call GP_SetKomokuTable()

		Panel1.Visible = True
		Me.Activate()
		Me.DGV_KOMOKU.Select()
		' Tells the guard that the form is now visible.
		g_objOmitDoubleClick.Shown = True

	End Sub

	Private Sub BTN_CANCEL_Click(sender As Object, e As EventArgs) Handles BTN_CANCEL.Click
		' Cancel passes True to CheckDoubleClick, while every other button passes False.
		If Not g_blnEnabledODC OrElse g_objOmitDoubleClick.CheckDoubleClick(True) Then Exit Sub

		Call Me.Close()
	End Sub

	Private Sub BTN_OK_Click(sender As Object, e As EventArgs) Handles BTN_OK.Click
		If Not g_blnEnabledODC OrElse g_objOmitDoubleClick.CheckDoubleClick(False) Then Exit Sub

		GP_OK_Click()
	End Sub

	Private Sub BTN_UP_Click(sender As Object, e As EventArgs) Handles BTN_UP.Click
		If Not g_blnEnabledODC OrElse g_objOmitDoubleClick.CheckDoubleClick(False) Then Exit Sub

		With DGV_KOMOKU
			Dim intRow As Integer = .CurrentRow.Index
			If intRow <= 0 Then Exit Sub ' １行目ならば終る
			' The cloned row only serves as temporary storage. The values of all three columns are
			' swapped cell by cell, so the checkbox, the name and the hidden index move together
			' while the row objects stay in place.
			Dim objRow As DataGridViewRow = CType(.Rows(intRow).Clone, DataGridViewRow)
			For intCel As Integer = 0 To g_cnsColMax
				objRow.Cells(intCel).Value = .Rows(intRow).Cells(intCel).Value
				.Rows(intRow).Cells(intCel).Value = .Rows(intRow - 1).Cells(intCel).Value
				.Rows(intRow - 1).Cells(intCel).Value = objRow.Cells(intCel).Value
			Next intCel
			' Moving the current cell keeps the moved field selected, so repeated clicks keep
			' moving the same item.
			.CurrentCell = .Rows(intRow - 1).Cells(0)	' 無いと選択がはずれる
		End With
	End Sub

	Private Sub BTN_DOWN_Click(sender As Object, e As EventArgs) Handles BTN_DOWN.Click
		If Not g_blnEnabledODC OrElse g_objOmitDoubleClick.CheckDoubleClick(False) Then Exit Sub

		With DGV_KOMOKU
			Dim intRow As Integer = .CurrentRow.Index
			If intRow >= .Rows.Count - 1 Then Exit Sub ' 最終行ならば終る
			Dim objRow As DataGridViewRow = CType(.Rows(intRow).Clone, DataGridViewRow)
			For intCel As Integer = 0 To g_cnsColMax
				objRow.Cells(intCel).Value = .Rows(intRow).Cells(intCel).Value
				.Rows(intRow).Cells(intCel).Value = .Rows(intRow + 1).Cells(intCel).Value
				.Rows(intRow + 1).Cells(intCel).Value = objRow.Cells(intCel).Value
			Next intCel
			.CurrentCell = .Rows(intRow + 1).Cells(0)	' 無いと選択がはずれる
		End With
	End Sub

	Private Sub LNL_RESET_SEQ_Click(sender As Object, e As EventArgs) Handles LNL_RESET_SEQ.Click
		If Not g_blnEnabledODC OrElse g_objOmitDoubleClick.CheckDoubleClick(False) Then Exit Sub

		Dim strMsg As String
		strMsg = "項目設定の並び順をデフォルトに戻します。" & vbCrLf
		strMsg &= "よろしいですね？" & vbCrLf & vbCrLf
		Dim DResult As DialogResult = MessageBox2.DialogShow(Me, strMsg, "シンプルなパスワード管理ツール２", _
			MessageBoxButtons.YesNo, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)

		If DResult = DialogResult.Yes Then
			' Set before the lengthy grid rebuild.
			g_objOmitDoubleClick.OmitDoubleClick = True
			' ここの処理は時間がかかるため描画をカットする
			Panel1.Visible = False
			' Passing True asks FP_MakeInfoTable2 for the default order in place of the saved one.
			Call GP_SetKomokuTable(True)
			Panel1.Visible = True
			DGV_KOMOKU.Select()
		End If
	End Sub

	Private Sub GP_OK_Click()
		Dim strFileName As String
		Dim strMsg As String
		Dim DResult As DialogResult

		' 入力項目チェック
		If FP_CheckForm() = False Then Exit Sub

		strFileName = CCN_FILENAME.FileName

		strMsg = "アカウント情報の登録内容をテキストファイルに出力させます。" & vbCrLf
		strMsg &= "よろしいですね？" & vbCrLf & vbCrLf
		strMsg &= "※可視的な情報になるので取扱いにご注意下さい。"
		DResult = MessageBox2.DialogShow(Me, strMsg, "シンプルなパスワード管理ツール２", _
			MessageBoxButtons.YesNo, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)

		If DResult = DialogResult.Yes Then
			g_objOmitDoubleClick.OmitDoubleClick = True
			' The form is disabled so no input arrives while the file is written; on success
			' GP_ExportToText has already closed the form.
			Me.Enabled = False
			GP_ExportToText(strFileName)
			Me.Enabled = True
		End If

	End Sub

	Friend Sub GP_ExportToText(strFileName As String)
		' 入力項目チェック後の処理
		' パスワードエクスポート処理
		Dim strMsg As String
		' Starts as an empty array (ReDim to -1) and grows by one for each checked row, in grid
		' order. It ends up listing the selected fields in their display order.
		Dim tblInfo() As g_typInfoTable2 = Nothing
		Dim intCount As Integer = -1
		Dim i As Integer
		Dim intRow As Integer = 0
		Dim intPos As Integer

		' チェックボックスに入ったものだけ tblInfo() に集める作業
		ReDim tblInfo(intCount)
		With DGV_KOMOKU
			Do While intRow < .Rows.Count
				With .Rows(intRow)
					If .Cells(0).Value = True Then
						intCount += 1
						ReDim Preserve tblInfo(intCount)
						intPos = Integer.Parse(CStr(.Cells(2).Value))
						' The hidden index picks the matching entry from g_tblInfoTable2.
						tblInfo(intCount) = g_tblInfoTable2(intPos)
					End If
				End With
				intRow += 1
			Loop
		End With

		' １行目（カラム名）文字列連結作業
		strMsg = String.Empty
		' Reading tblInfo(0) needs at least one checked row, which FP_CheckForm guarantees on the
		' OK path; any other caller of this Friend method must ensure the same.
		intPos = tblInfo(0).Pos
		' Each Pos selects a column name from g_tblFld_ACCOUNT2. With Pos values 1, 4 and 9 the
		' query becomes "SELECT f1,f4,f9 FROM [ACCOUNT2] WHERE [TOUROKU_KBN]<>9 ORDER BY
		' [ENTRY_NO];". Because the column order matches tblInfo, FP_EditRecord can pair
		' ItemArray(i) with tblInfo(i).
		Dim strFld As String = "SELECT " & g_tblFld_ACCOUNT2(intPos)
		Dim strTit As String = tblInfo(0).Name
		' SELECT A,B,C FROM ACCOUNT2 ORDER BY ENTRY_NO;
		i = 1
		Do While i <= intCount
			intPos = tblInfo(i).Pos
			strFld &= "," & g_tblFld_ACCOUNT2(intPos)
			strTit &= vbTab & tblInfo(i).Name
			i += 1
		Loop
		strFld &= " FROM [ACCOUNT2]"
		strFld &= " WHERE [TOUROKU_KBN]<>9"
		strFld &= " ORDER BY [ENTRY_NO];"

		' ACCOUNT2 データテーブル作成
		Dim objTable As DataTable = Nothing
		' When GetDataTableOLE returns False, the method ends without writing anything.
		If g_objClsOleDbIo.GetDataTableOLE(strFld, objTable, "GarlaLia_TABLE1") Then
			' レコードがないと終る
			If objTable.Rows.Count = 0 Then
				strMsg = "有効なアカウント情報の登録がありません。"
				MessageBox2.DialogShow(Me, strMsg, "シンプルなパスワード管理ツール２", _
					MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
				Exit Sub
			End If

			' -----------------------------------------------------------------------
			' 出力ファイルの初期設定
			' ファイル形式（コード）設定
			Dim enc As System.Text.Encoding = System.Text.Encoding.Default
			' Encoding.Default is the system ANSI code page; the option switches the file to
			' UTF-8.
			If OPT_CHARACTER2.Checked = True Then enc = System.Text.Encoding.UTF8

			'カラム名を出力する()
			i = 0
			Try
				' False truncates any existing file instead of appending to it.
				Using fsw As New StreamWriter(strFileName, False, enc) ' Tabのテキストにしてるので sjis でも utf-8 でも日本語に対応
					fsw.WriteLine(strTit)
					'テキストファイル出力
					Do While i < objTable.Rows.Count
						' strTit is reused here to hold each record line.
						strTit = FP_EditRecord(objTable.Rows(i).ItemArray, tblInfo)
						fsw.WriteLine(strTit)
						i += 1
					Loop
					fsw.Close()
					objTable.Clear()
					objTable.Reset()
				End Using

				strMsg = "テキストファイルエクスポートが完了しました。" & vbCrLf
				strMsg &= "出力ファイル名は" & vbCrLf
				strMsg &= strFileName & vbCrLf
				strMsg &= "です。"
				MessageBox2.DialogShow(Me, strMsg, "シンプルなパスワード管理ツール２", _
					MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
				' 後処理

				' 項目見出しテーブルの保存を行う
				g_blnInfoTableUpd = True
				Me.Close()
			Catch excObj As Exception
				strMsg = "テキストファイルの出力中に例外が発生しました。"
				strMsg = strMsg & vbCrLf & excObj.Message
				MessageBox2.DialogShow(Me, strMsg, "シンプルなパスワード管理ツール２", _
					MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
				Exit Sub
			End Try

		End If
	End Sub

	Private Function FP_CheckForm() As Boolean
		' 入力項目精査
		Dim strMsg As String = String.Empty
		Dim strWork As String = String.Empty
		Dim intRow As Integer = 0
		Dim intSelCount As Integer = 0
		Dim intPos As Integer
		' エクスポートの為に設定しなければならない項目の精査処理
		With DGV_KOMOKU
			Do While intRow < .Rows.Count
				With .Rows(intRow)
					' The index is parsed for every row, whether or not it is checked.
					intPos = Integer.Parse(CStr(.Cells(2).Value))
					If .Cells(0).Value = True Then
						intSelCount += 1
					Else
						' Each unchecked Indispensable field adds its own line to the message.
						If g_tblInfoTable2(intPos).Indispensable Then
							strWork = "必須項目「" & .Cells(1).Value & "」にチェックがありません。"
							Call GP_AppendMessage(strMsg, strWork)
						End If
					End If
				End With
				intRow += 1
			Loop
		End With
		' １件も指定がない場合について
		If intSelCount = 0 Then
			strWork = "チェックが１つもありません。"
			Call GP_AppendMessage(strMsg, strWork)
		End If
		' 出力ファイルが空ならばその旨を書く
		If CCN_FILENAME.FileName.Length = 0 Then
			strWork = "「エクスポートするテキストファイル名」が指定されていません。"
			Call GP_AppendMessage(strMsg, strWork)
		End If

		' メッセージがあればそれを表示して制御を返す
		If strMsg.Length Then
			MessageBox2.DialogShow(Me, strMsg, "シンプルなパスワード管理ツール２", _
				MessageBoxButtons.OK, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1)
			Return False
		End If
		Return True

	End Function

	Private Sub GP_SetKomokuTable(Optional ByVal blnReset As Boolean = False)
		' Returns one entry per field, in the order the grid should show them.
		Dim tblInfo() As g_typInfoTable2 = FP_MakeInfoTable2(blnReset)
		Dim intRow As Integer = 0
		With DGV_KOMOKU
			With .Rows
				If .Count Then .Clear()
			End With
			Do While intRow <= tblInfo.GetUpperBound(0)
				.Rows.Add()
				With .Rows(intRow)
					.Cells(0).Value = tblInfo(intRow).SelectItem
					.Cells(1).Value = tblInfo(intRow).Name
					' Stored as a string; every reader converts it back with Integer.Parse.
					.Cells(2).Value = tblInfo(intRow).Index.ToString
					' An indispensable row is painted across every column so the whole line stands
					' out.
					If tblInfo(intRow).Indispensable Then
						For intCol As Integer = 0 To g_cnsColMax
							.Cells(intCol).Style.BackColor = Me.g_colorNeedSel
						Next intCol
					End If
				End With
				intRow += 1
			Loop
		End With
	End Sub

	Private Function FP_EditRecord(ByVal tblFld() As Object, ByVal tblInfo() As g_typInfoTable2) As String
		' 指定された行（レコード）のデータをそれと解る文字列に変換する関数
		Dim intCount As Integer = 0
		Dim strWork As String
		' The first field gets no leading tab. Later fields are appended after a tab, so the line
		' lines up with the header built in GP_ExportToText.
		Dim strReturn As String = FP_EditField(tblFld(intCount), tblInfo(intCount).Pos, tblInfo(intCount).Syubetsu, tblInfo(intCount).Password)
		intCount = 1
		Do While intCount <= tblInfo.GetUpperBound(0)
			strWork = FP_EditField(tblFld(intCount), tblInfo(intCount).Pos, tblInfo(intCount).Syubetsu, tblInfo(intCount).Password)
			strReturn &= vbTab & strWork
			intCount += 1
		Loop
		Return strReturn
	End Function

	Private Function FP_EditField(ByVal objFld As Object, ByVal intPos As Integer, ByVal intSyubetsu As Integer, ByVal blnPassword As Boolean) As String
		' 指定されたデータをそれと解る文字列に変換する関数
		Dim strReturn As String = String.Empty
		' Syubetsu selects the formatting. ID fields at Pos 4 go through FP_GetJenreText with
		' 9999, and those at Pos 9, 11, 13 and 15 through FP_IDsyuText. Date fields go through
		' FP_GetTextDate with a default DateTime, and all others become password-decoded or plain
		' text.
		Select Case intSyubetsu
			Case e_Syubetsu.eID
				Select Case intPos
					Case 4
						Dim intTmp As Integer
						intTmp = CType(objFld, Integer)
						strReturn = FP_GetJenreText(intTmp, 9999)
					Case 9, 11, 13, 15
						strReturn = FP_IDsyuText(CType(objFld, Integer))
					Case Else
						strReturn = objFld.ToString
				End Select
			Case e_Syubetsu.eDAT
				strReturn = FP_GetTextDate(objFld, New DateTime())
			Case Else
				If blnPassword Then
					' Password fields are written as FP_GetDecordedString returns them.
					strReturn = FP_GetDecordedString(CType(objFld, String))
				Else
					' \t は配列の切れ目でしか存在しないはずなので \t を意識しないで良い
					Dim strWork As String = objFld.ToString
					' A value containing a line feed is wrapped in double quotes, so a reader can
					' keep the multi-line value together as one field.
					If strWork.IndexOf(ControlChars.Lf) >= 0 Then
						strReturn = g_cnsDC & strWork & g_cnsDC
					Else
						strReturn = strWork
					End If
				End If
		End Select

		Return strReturn
	End Function

End Class
