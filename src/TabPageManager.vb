''' <summary>
''' Shows and hides tab pages of a TabControl by keeping every page the control held at construction
''' in its own list with a visibility flag. It rebuilds the control's pages from that list and
''' translates between a tab's position among the visible tabs and the page's fixed position in the
''' list.
''' </summary>
Public Class TabPageManager

	Private m_TabPageInfos() As TabPageInfo = Nothing

	Private m_tabControl As System.Windows.Forms.TabControl = Nothing

	Private Class TabPageInfo
		Public m_TabPage As System.Windows.Forms.TabPage
		Public m_Visible As Boolean
		Public Sub New(ByVal page As System.Windows.Forms.TabPage, ByVal isVisible As Boolean)
			m_TabPage = page
			m_Visible = isVisible
		End Sub
	End Class

	Public Sub New(ByVal tabControl As System.Windows.Forms.TabControl)
		m_tabControl = tabControl
		ReDim m_TabPageInfos(m_tabControl.TabPages.Count - 1)
		Dim i As Integer
		For i = 0 To m_tabControl.TabPages.Count - 1
			Me.m_TabPageInfos(i) = New TabPageInfo(m_tabControl.TabPages(i), True)
		Next i
	End Sub

	' ---- タブの表示状態を 設定する。
	Public Sub SetTabPageVisible(ByVal visible() As Boolean)
		m_tabControl.SuspendLayout()
		' Clearing and re-adding keeps the visible pages in their original order.
		m_tabControl.TabPages.Clear()
		Dim i As Integer
		For i = 0 To m_TabPageInfos.Length - 1
			' visible needs an entry for every captured page.
			m_TabPageInfos(i).m_Visible = visible(i)
			If m_TabPageInfos(i).m_Visible Then
				m_tabControl.TabPages.Add(m_TabPageInfos(i).m_TabPage)
			End If
		Next i
		m_tabControl.ResumeLayout()
	End Sub

	' ---- 選択されているタブのタブページ番号を取得する。
	Public Function GetTabPageNumber(ByVal iSelectedTabIndex As Integer) As Integer
		Dim i As Integer
		Dim n As Integer = -1
		Dim nPage As Integer = -1
		If iSelectedTabIndex = -1 Then
			Return nPage
		End If
		For i = 0 To m_TabPageInfos.Length - 1
			If m_TabPageInfos(i).m_Visible Then
				n = n + 1
			End If
			' With flags True,False,True and index 1, n becomes 1 at i=2, which returns 2.
			If n = iSelectedTabIndex Then
				nPage = i
				Exit For
			End If
		Next i
		Return nPage
	End Function

	' ---- タブページを取得する。
	Public Function GetTabPage(ByVal iSelectedTabIndex As Integer) As System.Windows.Forms.TabPage
		Dim pageNo As Integer
		pageNo = GetTabPageNumber(iSelectedTabIndex)
		If (pageNo < 0) Then
			Return Nothing
		End If
		Return Me.m_TabPageInfos(pageNo).m_TabPage
	End Function

	' ---- 発研No.を取得する。
	Public Function GetHakariNo() As Integer
		Dim i As Integer
		Dim n As Integer = -1
		For i = 0 To m_TabPageInfos.Length - 1
			If m_TabPageInfos(i).m_Visible Then
				n = n + 1
				If n = Me.m_tabControl.SelectedIndex Then
					' The result is one-based: with flags False,True and tab 0 selected, this
					' returns 2.
					Return i + 1
				End If
			End If
		Next i
		Return -1
	End Function

	' ---- 発研No.を設定する。
	Public Sub SetHakariNo(ByVal iHakari As Integer)
		If (iHakari <= 0) Then
			Return
		End If
		' Hidden pages are not selected.
		If (m_TabPageInfos(iHakari - 1).m_Visible) Then
			m_tabControl.SelectedTab = m_TabPageInfos(iHakari - 1).m_TabPage
		End If
	End Sub

End Class
