' Stand-in for ComponentOne FlexGrid (C1.Win.C1FlexGrid), which is not to be had here: a grid drawn on a plain Control.
Imports System
Imports System.Collections.Generic
Imports System.Drawing
Imports System.Linq
Imports System.Windows.Forms

Namespace C1.Win.C1FlexGrid

    Public Enum AllowDraggingEnum
        None
        Rows
    End Enum
    Public Enum AllowResizingEnum
        None
    End Enum
    Public Enum AllowSortingEnum
        None
    End Enum
    Public Enum SelectionModeEnum
        [Default]
        Cell
        Row
        RowRange
    End Enum
    Public Enum HighLightEnum
        Always
        Never
    End Enum
    Public Enum FocusRectEnum
        Light
        None
    End Enum
    Public Enum DragModeEnum
        Manual
    End Enum
    Public Enum DropModeEnum
        None
        Manual
        Automatic
    End Enum
    Public Enum CheckEnum
        Unchecked = 2
        Checked = 1
    End Enum
    Public Enum ClearFlags
        Content = 1
    End Enum
    Public Enum SortFlags
        Ascending = 1
        Descending = 2
    End Enum
    Public Enum TextAlignEnum
        CenterCenter = 1
        RightCenter = 2
    End Enum

    ''' <summary>
    ''' Row 0 is the fixed header row: its cells are the columns' captions. A cell's value is converted to the DataType
    ''' of its cell, row or column style (in that order); a Boolean cell shows a check box that a click or Space
    ''' toggles, an Enum cell edits as a list of its names, Format ("F2", ...) formats fractional numbers and dates when shown.
    '''
    ''' ColumnInfo and StyleInfo take this stand-in's own plain layout format: a run of entries Name{Key:Value;Key:Value;}
    ''' (a value holding ; { } or " is put in double quotes, a quote doubled; text between entries is ignored).
    ''' ColumnInfo (it replaces all columns) names each entry by its column index (the highest sets Cols.Count) with the keys Caption, Width,
    ''' Visible, AllowEditing, DataType (a System type such as Int32, Single, Boolean, String), Style and StyleFixed
    ''' (a quoted style body for the column's cells and its caption); StyleInfo names each entry by a style (Normal for
    ''' all cells, Fixed for the header row, or any name that Styles(name) looks up), and a style body has the keys
    ''' BackColor, ForeColor (a colour name or R,G,B), Format, DataType and TextAlign (a TextAlignEnum name).
    ''' Example: ColumnInfo "0{Caption:No;Width:40;AllowEditing:False;Style:""TextAlign:CenterCenter;"";}1{Caption:名称;}",
    ''' StyleInfo "Fixed{BackColor:Control;}Over{BackColor:255,200,200;}".
    ''' </summary>
    Public Class C1FlexGrid
        Inherits Control
        Implements System.ComponentModel.ISupportInitialize

        Public Event CellChanged As RowColEventHandler
        Public Event AfterEdit As RowColEventHandler
        Public Event BeforeEdit As RowColEventHandler
        Public Event SelChange As EventHandler
        Public Event BeforeMouseDown As BeforeMouseDownEventHandler

        ''' <summary>
        ''' AllowDragging, AllowResizing and AllowSorting are only kept here, and no mouse action
        ''' ever reads them. C1FlexGrid lets the user drag rows or columns, resize them and sort by
        ''' clicking a header, as these settings allow.
        ''' </summary>
        Public Property AllowDragging As AllowDraggingEnum
        Public Property AllowResizing As AllowResizingEnum
        Public Property AllowSorting As AllowSortingEnum
        Public Property AllowEditing As Boolean = True
        Public Property AutoResize As Boolean
        Public Property SelectionMode As SelectionModeEnum
        Public Property DragMode As DragModeEnum
        Public ReadOnly Property Rows As RowCollection
        Public ReadOnly Property Cols As ColumnCollection
        Public ReadOnly Property Styles As CellStyleCollection

        Private _colInfo, _styleInfo As String
        Private _hi As HighLightEnum, _focus As FocusRectEnum, _drop As DropModeEnum, _redraw As Boolean = True
        Private _row As Integer = 1, _col As Integer, _r2 As Integer = 1, _c2 As Integer, _top As Integer = 1, _scrollX As Integer
        Private _vs As VScrollBar, _hs As HScrollBar, _needV, _needH, _mouseSel As Boolean
        Private _tb As EditBox, _cb As ComboBox, _ed As Control, _editRow, _editCol As Integer

        Public Sub New()
            SetStyle(ControlStyles.UserPaint Or ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer Or
                     ControlStyles.ResizeRedraw Or ControlStyles.Selectable, True)
            Rows = New RowCollection(Me)
            Cols = New ColumnCollection(Me)
            Styles = New CellStyleCollection(Me)
            Rows.L.Add(New FlexRow(Me))
            ' Only row 0 is fixed here. Column 0 is an ordinary column that scrolls, takes the
            ' selection and edits. In C1FlexGrid, Cols.Fixed is 1 by default, which makes column 0
            ' a header column too.
            Cols.Count = 1
        End Sub

        Public Sub BeginInit() Implements System.ComponentModel.ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements System.ComponentModel.ISupportInitialize.EndInit
            Changed()
        End Sub

#Region "Layout strings"
        Public Property ColumnInfo As String
            Get
                Return _colInfo
            End Get
            Set(value As String)
                _colInfo = value
                Cols.Count = 0
                For Each e In ParseLayout(value)
                    Dim c As Integer, t As String = Nothing, p = e.Value
                    If Not Integer.TryParse(e.Key, c) Then Continue For
                    If Cols.Count <= c Then Cols.Count = c + 1
                    Dim col = Cols(c)
                    If p.TryGetValue("Caption", t) Then Rows(0).SetV(c, t)
                    If p.TryGetValue("Width", t) Then col.Width = CInt(t)
                    If p.TryGetValue("Visible", t) Then col.Visible = CBool(t)
                    If p.TryGetValue("AllowEditing", t) Then col.AllowEditing = CBool(t)
                    If p.TryGetValue("DataType", t) Then col.DataType = TypeNamed(t)
                    If p.TryGetValue("Style", t) Then ApplyStyle(col.Style, ParseLayout("s{" & t & "}")(0).Value)
                    If p.TryGetValue("StyleFixed", t) Then ApplyStyle(col.StyleFixed, ParseLayout("s{" & t & "}")(0).Value)
                Next
                Changed()
            End Set
        End Property

        Public Property StyleInfo As String
            Get
                Return _styleInfo
            End Get
            Set(value As String)
                _styleInfo = value
                For Each e In ParseLayout(value)
                    ApplyStyle(If(Styles(e.Key), Styles.Add(e.Key)), e.Value)
                Next
                Changed()
            End Set
        End Property

        Private Shared Function TypeNamed(name As String) As Type
            Return Type.GetType(If(name.Contains("."), name, "System." & name))
        End Function

        Private Shared Sub ApplyStyle(st As CellStyle, p As Dictionary(Of String, String))
            Dim t As String = Nothing
            If p.TryGetValue("BackColor", t) Then st.BackColor = ColorOf(t)
            If p.TryGetValue("ForeColor", t) Then st.Fore = ColorOf(t)
            If p.TryGetValue("Format", t) Then st.Format = t
            If p.TryGetValue("DataType", t) Then st.DataType = TypeNamed(t)
            If p.TryGetValue("TextAlign", t) Then st.Align = CInt([Enum].Parse(GetType(TextAlignEnum), t))
        End Sub

        Private Shared Function ColorOf(t As String) As Color
            Dim n = t.Split(","c)
            Return If(n.Length = 3, Color.FromArgb(CInt(n(0)), CInt(n(1)), CInt(n(2))), Color.FromName(t.Trim()))
        End Function

        ''' <summary>Entries Name{Key:Value;...}; the name is the run of letters and digits just before "{".</summary>
        Private Shared Function ParseLayout(s As String) As List(Of KeyValuePair(Of String, Dictionary(Of String, String)))
            Dim res As New List(Of KeyValuePair(Of String, Dictionary(Of String, String)))
            Dim i As Integer
            If s Is Nothing Then Return res
            Do
                Dim b = s.IndexOf("{"c, i)
                If b < 0 Then Exit Do
                Dim n = b
                Do While n > i AndAlso Char.IsLetterOrDigit(s(n - 1))
                    n -= 1
                Loop
                Dim d As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
                i = b + 1
                Do While i < s.Length AndAlso s(i) <> "}"c
                    Dim k = s.IndexOf(":"c, i)
                    If k < 0 Then i = s.Length : Exit Do
                    Dim key = s.Substring(i, k - i).Trim(), v As New System.Text.StringBuilder
                    i = k + 1
                    If i < s.Length AndAlso s(i) = """"c Then
                        i += 1
                        Do While i < s.Length AndAlso Not (s(i) = """"c AndAlso (i + 1 >= s.Length OrElse s(i + 1) <> """"c))
                            v.Append(s(i))
                            i += If(s(i) = """"c, 2, 1)
                        Loop
                        i += 1
                    End If
                    Do While i < s.Length AndAlso s(i) <> ";"c AndAlso s(i) <> "}"c
                        v.Append(s(i))
                        i += 1
                    Loop
                    If i < s.Length AndAlso s(i) = ";"c Then i += 1
                    d(key) = v.ToString().Trim()
                Loop
                i += 1
                res.Add(New KeyValuePair(Of String, Dictionary(Of String, String))(s.Substring(n, b - n), d))
            Loop While i < s.Length
            Return res
        End Function
#End Region

#Region "Settings"
        Public Property HighLight As HighLightEnum
            Get
                Return _hi
            End Get
            Set(value As HighLightEnum)
                _hi = value
                Changed()
            End Set
        End Property

        Public Property FocusRect As FocusRectEnum
            Get
                Return _focus
            End Get
            Set(value As FocusRectEnum)
                _focus = value
                Changed()
            End Set
        End Property

        ''' <summary>Any drop mode makes the grid a drop target; the forms' DragOver and DragDrop handlers do the rest.</summary>
        Public Property DropMode As DropModeEnum
            Get
                Return _drop
            End Get
            Set(value As DropModeEnum)
                _drop = value
                If value <> DropModeEnum.None Then AllowDrop = True
            End Set
        End Property

        Public Property Redraw As Boolean
            Get
                Return _redraw
            End Get
            Set(value As Boolean)
                _redraw = value
                Changed()
            End Set
        End Property

        Public Property TopRow As Integer
            Get
                Return _top
            End Get
            Set(value As Integer)
                _top = Math.Max(1, value)
                Changed()
            End Set
        End Property
#End Region

#Region "Data"
        Private Function Valid(r As Integer, c As Integer) As Boolean
            Return r >= 0 AndAlso r < Rows.Count AndAlso c >= 0 AndAlso c < Cols.Count
        End Function

        Default Public Property Item(row As Integer, col As Integer) As Object
            Get
                Return GetData(row, col)
            End Get
            Set(value As Object)
                SetData(row, col, value)
            End Set
        End Property

        Public Function GetData(row As Integer, col As Integer) As Object
            Return If(Valid(row, col), Rows(row).GetV(col), Nothing)
        End Function

        Public Sub SetData(row As Integer, col As Integer, value As Object)
            If Not Valid(row, col) Then Return
            Dim ok As Boolean
            Rows(row).SetV(col, Conv(value, LookAt(row, col).DType, ok))
            Changed()
            RaiseEvent CellChanged(Me, New RowColEventArgs(row, col))
        End Sub

        ''' <summary>Converts to the cell's type; "" is no value for any type but String; a value that does not convert stays as it is.</summary>
        Private Shared Function Conv(v As Object, t As Type, ByRef ok As Boolean) As Object
            ok = True
            If v Is Nothing OrElse TypeOf v Is DBNull Then Return Nothing
            If t Is Nothing OrElse t.IsInstanceOfType(v) Then Return v
            If t Is GetType(String) Then Return v.ToString()
            If TypeOf v Is String AndAlso CStr(v).Trim() = "" Then Return Nothing
            Try
                If t.IsEnum Then Return If(TypeOf v Is String, [Enum].Parse(t, CStr(v), True), [Enum].ToObject(t, v))
                Return System.Convert.ChangeType(v, t)
            Catch
                ok = False
                Return v
            End Try
        End Function

        Public Function GetDataDisplay(row As Integer, col As Integer) As String
            Dim v = GetData(row, col)
            If v Is Nothing Then Return ""
            Dim f = LookAt(row, col).Format
            ' Only Single, Double, Decimal and Date values take the Format, so an Integer or Long
            ' cell shows its plain text even when a Format is set. C1FlexGrid applies the format
            ' to integer values as well.
            If f <> "" AndAlso (TypeOf v Is Single OrElse TypeOf v Is Double OrElse TypeOf v Is Decimal OrElse TypeOf v Is Date) Then Return DirectCast(v, IFormattable).ToString(f, Nothing)
            Return v.ToString()
        End Function

        Public Function GetCellCheck(row As Integer, col As Integer) As CheckEnum
            Dim v = GetData(row, col)
            ' Any cell that does not hold True gives Unchecked here, including a text cell or an
            ' empty one. C1FlexGrid gives CheckEnum.None for a cell that shows no check box.
            Return If(TypeOf v Is Boolean AndAlso CBool(v), CheckEnum.Checked, CheckEnum.Unchecked)
        End Function

        Public Sub SetCellCheck(row As Integer, col As Integer, check As CheckEnum)
            SetData(row, col, check = CheckEnum.Checked)
        End Sub

        Public Sub SetCellStyle(row As Integer, col As Integer, style As CellStyle)
            If Not Valid(row, col) Then Return
            Rows(row).Cells.Remove(col)
            If style IsNot Nothing Then Rows(row).Cells(col) = style
            Changed()
        End Sub

        Public Function GetCellRange(row As Integer, col As Integer) As CellRange
            Return New CellRange(Me, row, col, row, col)
        End Function

        Public Function GetCellRange(r1 As Integer, c1 As Integer, r2 As Integer, c2 As Integer) As CellRange
            Return New CellRange(Me, r1, c1, r2, c2)
        End Function

        ''' <summary>Clears every cell's value and style.</summary>
        Public Sub Clear()
            For Each r In Rows.L
                r.Data.Clear()
                r.Cells.Clear()
                r.Style = Nothing
            Next
            Changed()
        End Sub

        Public Sub Clear(flags As ClearFlags, rg As CellRange)
            For r = Math.Max(rg.r1, 0) To Math.Min(rg.r2, Rows.Count - 1)
                For c = Math.Max(rg.c1, 0) To Math.Min(rg.c2, Cols.Count - 1)
                    Rows(r).SetV(c, Nothing)
                Next
            Next
            Changed()
        End Sub

        ''' <summary>Adds a row whose cells take the tab-separated fields, at the end or at index.</summary>
        Public Sub AddItem(item As String, Optional index As Integer = -1)
            If index < 0 OrElse index > Rows.Count Then index = Rows.Count
            Rows.L.Insert(index, New FlexRow(Me))
            Dim f = If(item, "").Split(ControlChars.Tab), ok As Boolean
            For c = 0 To Math.Min(f.Length, Cols.Count) - 1
                Rows(index).SetV(c, Conv(f(c), LookAt(index, c).DType, ok))
            Next
            Changed()
        End Sub

        Public Sub RemoveItem(index As Integer)
            If index < 1 OrElse index >= Rows.Count Then Return
            Rows.L.RemoveAt(index)
            Dim r = _row
            If r > index Then r -= 1
            Dim newRow = ClampRow(r)
            SetSel(newRow, _col, newRow, _col, False)
            Changed()
        End Sub

        Friend Function ClampRow(r As Integer) As Integer
            If r < Rows.Count Then Return r
            Return If(Rows.Count > 1, Rows.Count - 1, -1)
        End Function

        Friend Sub RowsShrunk()
            If _row >= Rows.Count OrElse _r2 >= Rows.Count Then SetSel(ClampRow(_row), _col, ClampRow(_row), _col, False)
        End Sub

        Public Sub Sort(flags As SortFlags, col As Integer)
            If Rows.Count < 3 OrElse col < 0 OrElse col >= Cols.Count Then Return
            Dim body = Rows.L.GetRange(1, Rows.Count - 1), sign = If(flags = SortFlags.Descending, -1, 1)
            Dim keys = Enumerable.Range(0, body.Count).ToList()
            keys.Sort(Function(a, b)
                          Dim d = CompareValues(body(a).GetV(col), body(b).GetV(col)) * sign
                          Return If(d <> 0, d, a.CompareTo(b))
                      End Function)
            Rows.L.RemoveRange(1, body.Count)
            Rows.L.AddRange(keys.Select(Function(k) body(k)))
            Changed()
        End Sub

        Private Shared Function CompareValues(a As Object, b As Object) As Integer
            If a Is Nothing OrElse b Is Nothing Then Return If(a Is Nothing, 0, 1) - If(b Is Nothing, 0, 1)
            If IsNum(a) AndAlso IsNum(b) Then Return CDbl(a).CompareTo(CDbl(b))
            If a.GetType() Is b.GetType() AndAlso TypeOf a Is IComparable Then Return DirectCast(a, IComparable).CompareTo(b)
            Return String.Compare(a.ToString(), b.ToString(), StringComparison.CurrentCulture)
        End Function

        Private Shared Function IsNum(v As Object) As Boolean
            Return TypeOf v Is Integer OrElse TypeOf v Is Short OrElse TypeOf v Is Long OrElse TypeOf v Is Single OrElse
                TypeOf v Is Double OrElse TypeOf v Is Decimal OrElse TypeOf v Is Byte
        End Function

        Public Sub AutoSizeCols()
            AutoSizeCols(0, Cols.Count - 1, 0)
        End Sub

        ''' <summary>Fits columns col1 to col2 to their widest text, plus extraSpace pixels.</summary>
        Public Sub AutoSizeCols(col1 As Integer, col2 As Integer, extraSpace As Integer)
            For c = Math.Max(col1, 0) To Math.Min(col2, Cols.Count - 1)
                Dim w = 16
                For r = 0 To Rows.Count - 1
                    Dim lk = LookAt(r, c)
                    If r > 0 AndAlso IsCheck(lk, GetData(r, c)) Then w = Math.Max(w, 22) : Continue For
                    Dim t = GetDataDisplay(r, c)
                    If t <> "" Then w = Math.Max(w, TextRenderer.MeasureText(t, lk.Font).Width + 8)
                Next
                Cols(c).Width = w + extraSpace
            Next
            Changed()
        End Sub
#End Region

#Region "Selection"
        ''' <summary>-1 when there is no current row; the cursor starts on row 1, current once that row exists.</summary>
        Public Property Row As Integer
            Get
                Return If(_row < Rows.Count, _row, -1)
            End Get
            Set(value As Integer)
                SetSel(value, _col, value, _col)
            End Set
        End Property

        Public Property Col As Integer
            Get
                Return _col
            End Get
            Set(value As Integer)
                SetSel(_row, value, _row, value)
            End Set
        End Property

        Public ReadOnly Property Selection As CellRange
            Get
                If _row >= Rows.Count OrElse _r2 >= Rows.Count Then Return New CellRange(Me, -1, _col, -1, _c2)
                Return New CellRange(Me, _row, _col, _r2, _c2)
            End Get
        End Property

        ''' <summary>The cursor goes to (r1, c1); the selection reaches to (r2, c2).</summary>
        Public Overloads Sub [Select](r1 As Integer, c1 As Integer, r2 As Integer, c2 As Integer, show As Boolean)
            SetSel(r1, c1, r2, c2, show)
        End Sub

        Public Overloads Sub [Select](rg As CellRange, show As Boolean)
            SetSel(rg.r1, rg.c1, rg.r2, rg.c2, show)
        End Sub

        Private Sub SetSel(r1 As Integer, c1 As Integer, r2 As Integer, c2 As Integer, Optional show As Boolean = True)
            If r1 = _row AndAlso c1 = _col AndAlso r2 = _r2 AndAlso c2 = _c2 Then Return
            _row = r1 : _col = c1 : _r2 = r2 : _c2 = c2
            If show Then ShowCell(r2, c2)
            Changed()
            RaiseEvent SelChange(Me, EventArgs.Empty)
        End Sub

        Private Function InSel(r As Integer, c As Integer) As Boolean
            Dim s = Selection
            Return r >= s.r1 AndAlso r <= s.r2 AndAlso r > 0 AndAlso
                (SelectionMode = SelectionModeEnum.Row OrElse SelectionMode = SelectionModeEnum.RowRange OrElse (c >= s.c1 AndAlso c <= s.c2))
        End Function

        ''' <summary>The selection as text: cells separated by tabs, rows by CR. Setting it fills the cells from the selection's top-left.</summary>
        Public Property Clip As String
            Get
                Dim s = Selection, sb As New System.Text.StringBuilder
                For r = Math.Max(s.r1, 0) To Math.Min(s.r2, Rows.Count - 1)
                    If r > Math.Max(s.r1, 0) Then sb.Append(ControlChars.Cr)
                    For c = Math.Max(s.c1, 0) To Math.Min(s.c2, Cols.Count - 1)
                        If c > Math.Max(s.c1, 0) Then sb.Append(ControlChars.Tab)
                        sb.Append(If(GetData(r, c), "").ToString())
                    Next
                Next
                Return sb.ToString()
            End Get
            Set(value As String)
                Dim s = Selection
                If s.r1 < 0 OrElse s.c1 < 0 OrElse value Is Nothing Then Return
                Dim lines = value.Replace(ControlChars.CrLf, ControlChars.Cr).Replace(ControlChars.Lf, ControlChars.Cr).Split(ControlChars.Cr)
                For i = 0 To lines.Length - 1
                    Dim f = lines(i).Split(ControlChars.Tab)
                    For j = 0 To f.Length - 1
                        If Valid(s.r1 + i, s.c1 + j) Then SetData(s.r1 + i, s.c1 + j, f(j))
                    Next
                Next
            End Set
        End Property

        Public Function HitTest(x As Integer, y As Integer) As HitTestInfo
            Dim h = RowH(), r = -1, c = -1, xx = -_scrollX
            If x >= 0 AndAlso y >= 0 AndAlso x < DataW() AndAlso y < DataH() Then
                r = If(y < h, 0, _top + (y - h) \ h)
                If r >= Rows.Count Then r = -1
                For i = 0 To Cols.Count - 1
                    If Not Cols(i).Visible Then Continue For
                    If x >= xx AndAlso x < xx + Cols(i).W Then c = i : Exit For
                    xx += Cols(i).W
                Next
            End If
            Return New HitTestInfo(r, c)
        End Function
#End Region

#Region "Editing"
        Private Function CanEdit(r As Integer, c As Integer) As Boolean
            Return r > 0 AndAlso Valid(r, c) AndAlso AllowEditing AndAlso Cols(c).AllowEditing AndAlso Rows(r).AllowEditing
        End Function

        Private Shared Function IsCheck(lk As Look, v As Object) As Boolean
            Return lk.DType Is GetType(Boolean) OrElse (lk.DType Is Nothing AndAlso TypeOf v Is Boolean)
        End Function

        ''' <summary>Opens the cell's editor (a check box cell toggles at once); BeforeEdit may cancel it.</summary>
        Public Sub StartEditing(row As Integer, col As Integer)
            FinishEditing()
            If Not CanEdit(row, col) Then Return
            Dim a As New RowColEventArgs(row, col)
            RaiseEvent BeforeEdit(Me, a)
            If a.Cancel Then Return
            SetSel(row, col, row, col)
            Dim lk = LookAt(row, col)
            If IsCheck(lk, GetData(row, col)) Then
                SetData(row, col, Not (TypeOf GetData(row, col) Is Boolean AndAlso CBool(GetData(row, col))))
                RaiseEvent AfterEdit(Me, New RowColEventArgs(row, col))
                Return
            End If
            Dim items As String() = Nothing
            If lk.DType IsNot Nothing AndAlso lk.DType.IsEnum Then
                items = [Enum].GetNames(lk.DType)
            ElseIf Cols(col).ComboList <> "" Then
                items = Cols(col).ComboList.Split("|"c)
            End If
            If items IsNot Nothing Then
                If _cb Is Nothing Then
                    _cb = New ComboBox With {.DropDownStyle = ComboBoxStyle.DropDownList, .Visible = False}
                    AddHandler _cb.SelectionChangeCommitted, Sub() FinishEditing()
                    AddHandler _cb.KeyDown, AddressOf EditorKey
                    AddHandler _cb.LostFocus, Sub() FinishEditing()
                    Controls.Add(_cb)
                End If
                _cb.Items.Clear()
                _cb.Items.AddRange(items)
                _cb.SelectedIndex = Array.IndexOf(items, GetDataDisplay(row, col))
                _ed = _cb
            Else
                If _tb Is Nothing Then
                    _tb = New EditBox With {.Visible = False}
                    AddHandler _tb.KeyDown, AddressOf EditorKey
                    AddHandler _tb.LostFocus, Sub() FinishEditing()
                    Controls.Add(_tb)
                End If
                _tb.Text = GetDataDisplay(row, col)
                _tb.SelectAll()
                _ed = _tb
            End If
            _editRow = row : _editCol = col
            _ed.Font = lk.Font
            _ed.Bounds = CellRect(row, col)
            _ed.Visible = True
            _ed.Focus()
        End Sub

        ''' <summary>Takes the editor's text into the cell and raises AfterEdit; text that does not convert is dropped.</summary>
        Public Sub FinishEditing()
            If _ed Is Nothing Then Return
            Dim ed = _ed, ok As Boolean
            _ed = Nothing
            Dim v = Conv(ed.Text, LookAt(_editRow, _editCol).DType, ok)
            ed.Visible = False
            If ok Then
                SetData(_editRow, _editCol, v)
                RaiseEvent AfterEdit(Me, New RowColEventArgs(_editRow, _editCol))
            End If
            If ContainsFocus Then Focus()
        End Sub

        Private Sub EditorKey(sender As Object, e As KeyEventArgs)
            If e.KeyCode = Keys.Enter OrElse e.KeyCode = Keys.Tab Then
                FinishEditing()
                e.Handled = True
            ElseIf e.KeyCode = Keys.Escape Then
                Dim ed = _ed
                _ed = Nothing
                ed.Visible = False
                Focus()
                e.Handled = True
            End If
        End Sub

        Private Class EditBox
            Inherits TextBox
            Protected Overrides Function IsInputKey(keyData As Keys) As Boolean
                Return keyData = Keys.Enter OrElse keyData = Keys.Escape OrElse MyBase.IsInputKey(keyData)
            End Function
        End Class
#End Region

#Region "Mouse and keyboard"
        Protected Overrides Sub OnMouseDown(e As MouseEventArgs)
            ' The event args carry no Cancel, so a handler cannot stop the grid from selecting or
            ' editing after this event. C1FlexGrid's BeforeMouseDownEventArgs has a Cancel that
            ' stops the grid's own handling of the click.
            RaiseEvent BeforeMouseDown(Me, New BeforeMouseDownEventArgs(e))
            FinishEditing()
            If Not Focused Then Focus()
            Dim ht = HitTest(e.X, e.Y)
            If e.Button = MouseButtons.Left AndAlso ht.Row > 0 AndAlso ht.Column >= 0 Then
                If (ModifierKeys And Keys.Shift) <> 0 AndAlso RangeMode() Then
                    SetSel(_row, _col, ht.Row, ht.Column)
                Else
                    SetSel(ht.Row, ht.Column, ht.Row, ht.Column)
                End If
                _mouseSel = True
                If IsCheck(LookAt(ht.Row, ht.Column), GetData(ht.Row, ht.Column)) OrElse e.Clicks > 1 Then StartEditing(ht.Row, ht.Column)
            End If
            MyBase.OnMouseDown(e)
        End Sub

        Protected Overrides Sub OnMouseMove(e As MouseEventArgs)
            If _mouseSel AndAlso e.Button = MouseButtons.Left AndAlso RangeMode() Then
                Dim ht = HitTest(e.X, e.Y)
                If ht.Row > 0 AndAlso ht.Column >= 0 Then SetSel(_row, _col, ht.Row, ht.Column)
            End If
            MyBase.OnMouseMove(e)
        End Sub

        Protected Overrides Sub OnMouseUp(e As MouseEventArgs)
            _mouseSel = False
            MyBase.OnMouseUp(e)
        End Sub

        Protected Overrides Sub OnMouseWheel(e As MouseEventArgs)
            TopRow = _top - e.Delta \ 40
            MyBase.OnMouseWheel(e)
        End Sub

        Private Function RangeMode() As Boolean
            Return SelectionMode = SelectionModeEnum.RowRange OrElse SelectionMode = SelectionModeEnum.Default
        End Function

        Protected Overrides Function IsInputKey(keyData As Keys) As Boolean
            Select Case keyData And Not Keys.Shift
                Case Keys.Up, Keys.Down, Keys.Left, Keys.Right, Keys.PageUp, Keys.PageDown, Keys.Home, Keys.End, Keys.Enter
                    Return True
            End Select
            Return MyBase.IsInputKey(keyData)
        End Function

        Protected Overrides Sub OnKeyDown(e As KeyEventArgs)
            MyBase.OnKeyDown(e)
            If e.Handled OrElse Rows.Count < 2 OrElse Cols.Count < 1 Then Return
            Dim r = _r2, c = Math.Max(_c2, 0), page = Math.Max(1, VisRows() - 1)
            Select Case e.KeyCode
                Case Keys.Up : r -= 1
                Case Keys.Down : r += 1
                Case Keys.PageUp : r -= page
                Case Keys.PageDown : r += page
                Case Keys.Home : r = 1
                Case Keys.End : r = Rows.Count - 1
                Case Keys.Left : c -= 1
                Case Keys.Right : c += 1
                ' Enter opens the editor here, just as F2 does. By default, C1FlexGrid's Enter
                ' moves the cursor down to the next row instead.
                Case Keys.F2, Keys.Enter, Keys.Space
                    If e.KeyCode <> Keys.Space OrElse IsCheck(LookAt(_row, Math.Max(_col, 0)), GetData(_row, _col)) Then StartEditing(_row, _col)
                    Return
                Case Else : Return
            End Select
            r = Math.Min(Math.Max(r, 1), Rows.Count - 1)
            c = Math.Min(Math.Max(c, 0), Cols.Count - 1)
            If e.Shift AndAlso RangeMode() Then SetSel(_row, _col, r, c) Else SetSel(r, c, r, c)
            e.Handled = True
        End Sub

        Protected Overrides Sub OnKeyPress(e As KeyPressEventArgs)
            MyBase.OnKeyPress(e)
            If e.Handled OrElse Char.IsControl(e.KeyChar) OrElse e.KeyChar = " "c Then Return
            StartEditing(_row, _col)
            If _ed Is _tb AndAlso _tb IsNot Nothing Then
                _tb.Text = e.KeyChar
                _tb.SelectionStart = 1
            End If
        End Sub
#End Region

#Region "Drawing"
        Friend Sub Changed()
            If Not _redraw OrElse Not IsHandleCreated Then Return
            If InvokeRequired Then
                BeginInvoke(New MethodInvoker(AddressOf Changed))
                Return
            End If
            UpdateScroll()
            Invalidate()
        End Sub

        Protected Overrides Sub OnHandleCreated(e As EventArgs)
            MyBase.OnHandleCreated(e)
            Changed()
        End Sub

        Protected Overrides Sub OnResize(e As EventArgs)
            MyBase.OnResize(e)
            Changed()
        End Sub

        Protected Overrides Sub OnFontChanged(e As EventArgs)
            MyBase.OnFontChanged(e)
            Changed()
        End Sub

        Private Function RowH() As Integer
            Dim h = Math.Max(Rows.DefaultSize, Rows.MinSize)
            Return Math.Max(8, If(Rows.MaxSize > 0, Math.Min(h, Rows.MaxSize), h))
        End Function

        Private Function DataW() As Integer
            Return ClientSize.Width - If(_needV, _vs.Width, 0)
        End Function

        Private Function DataH() As Integer
            Return ClientSize.Height - If(_needH, _hs.Height, 0)
        End Function

        Private Function VisRows() As Integer
            Return Math.Max(1, (DataH() - RowH()) \ RowH())
        End Function

        Private Function ColLeft(c As Integer) As Integer
            Dim x = 0
            For i = 0 To c - 1
                If Cols(i).Visible Then x += Cols(i).W
            Next
            Return x
        End Function

        Private Function CellRect(r As Integer, c As Integer) As Rectangle
            Return New Rectangle(ColLeft(c) - _scrollX, If(r = 0, 0, (r - _top + 1) * RowH()), Cols(c).W, RowH())
        End Function

        Private Sub ShowCell(r As Integer, c As Integer)
            If r >= 1 Then
                If r < _top Then _top = r
                If r >= _top + VisRows() Then _top = r - VisRows() + 1
            End If
            If c >= 0 AndAlso c < Cols.Count Then
                Dim l = ColLeft(c)
                If l < _scrollX Then _scrollX = l
                If l + Cols(c).W > _scrollX + DataW() Then _scrollX = Math.Max(0, l + Cols(c).W - DataW())
            End If
        End Sub

        Private Sub UpdateScroll()
            If _vs Is Nothing Then
                _vs = New VScrollBar With {.Visible = False}
                _hs = New HScrollBar With {.Visible = False}
                AddHandler _vs.ValueChanged, Sub()
                                                 If _vs.Value <> _top Then TopRow = _vs.Value
                                             End Sub
                AddHandler _hs.ValueChanged, Sub()
                                                 If _hs.Value <> _scrollX Then _scrollX = _hs.Value : Changed()
                                             End Sub
                Controls.Add(_vs)
                Controls.Add(_hs)
            End If
            Dim h = RowH(), tw = ColLeft(Cols.Count), cw = ClientSize.Width, ch = ClientSize.Height
            _needH = tw > cw
            For pass = 0 To 1
                _needV = (Rows.Count - 1) * h > ch - h - If(_needH, _hs.Height, 0)
                _needH = tw > cw - If(_needV, _vs.Width, 0)
            Next
            Dim vis = VisRows()
            _top = Math.Max(1, Math.Min(_top, Rows.Count - vis))
            _scrollX = Math.Max(0, Math.Min(_scrollX, tw - DataW()))
            If _needV Then
                _vs.SetBounds(cw - _vs.Width, 0, _vs.Width, DataH())
                _vs.Minimum = 1
                _vs.Maximum = Math.Max(1, Rows.Count - 1)
                _vs.LargeChange = vis
                _vs.Value = _top
            End If
            If _needH Then
                _hs.SetBounds(0, ch - _hs.Height, DataW(), _hs.Height)
                _hs.Maximum = Math.Max(0, tw - 1)
                _hs.LargeChange = Math.Max(1, DataW())
                _hs.Value = _scrollX
            End If
            _vs.Visible = _needV
            _hs.Visible = _needH
        End Sub

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            Dim g = e.Graphics
            g.Clear(BackColor)
            If Not _redraw Then Return
            If _vs Is Nothing Then UpdateScroll()
            Dim h = RowH()
            g.SetClip(New Rectangle(0, 0, DataW(), DataH()))
            Dim r = 0
            Do While r < Rows.Count
                Dim y = If(r = 0, 0, (r - _top + 1) * h), x = -_scrollX
                If y > DataH() Then Exit Do
                For c = 0 To Cols.Count - 1
                    If Not Cols(c).Visible Then Continue For
                    If x + Cols(c).W > 0 AndAlso x < DataW() Then DrawCell(g, r, c, New Rectangle(x, y, Cols(c).W, h))
                    x += Cols(c).W
                Next
                r = If(r = 0, _top, r + 1)
            Loop
            g.ResetClip()
            ControlPaint.DrawBorder(g, ClientRectangle, SystemColors.ControlDark, ButtonBorderStyle.Solid)
        End Sub

        Private Sub DrawCell(g As Graphics, r As Integer, c As Integer, rc As Rectangle)
            Dim lk = LookAt(r, c), v = GetData(r, c), sel = _hi <> HighLightEnum.Never AndAlso InSel(r, c)
            Dim back = If(sel, SystemColors.Highlight, lk.Back), fore = If(sel, SystemColors.HighlightText, lk.Fore)
            Using b As New SolidBrush(back)
                g.FillRectangle(b, rc)
            End Using
            Using p As New Pen(If(r = 0, SystemColors.ControlDark, Color.FromArgb(210, 210, 210)))
                g.DrawLine(p, rc.Right - 1, rc.Top, rc.Right - 1, rc.Bottom - 1)
                g.DrawLine(p, rc.Left, rc.Bottom - 1, rc.Right - 1, rc.Bottom - 1)
            End Using
            If r > 0 AndAlso IsCheck(lk, v) Then
                Dim st = If(TypeOf v Is Boolean AndAlso CBool(v), ButtonState.Checked, ButtonState.Normal) Or ButtonState.Flat
                ControlPaint.DrawCheckBox(g, New Rectangle(rc.X + (rc.Width - 13) \ 2, rc.Y + (rc.Height - 13) \ 2, 13, 13), st)
            Else
                Dim align = If(lk.Align = TextAlignEnum.CenterCenter, StringAlignment.Center, If(lk.Align = TextAlignEnum.RightCenter, StringAlignment.Far, StringAlignment.Near))
                Using sf As New StringFormat(StringFormatFlags.NoWrap) With {.Alignment = align, .LineAlignment = StringAlignment.Center, .Trimming = StringTrimming.EllipsisCharacter},
                      b As New SolidBrush(fore)
                    g.DrawString(GetDataDisplay(r, c), lk.Font, b, New RectangleF(rc.X + 2, rc.Y, rc.Width - 4, rc.Height), sf)
                End Using
            End If
            If r > 0 AndAlso _focus <> FocusRectEnum.None AndAlso r = _row AndAlso c = _col AndAlso Focused Then ControlPaint.DrawFocusRectangle(g, rc)
        End Sub

        ''' <summary>A cell's looks: the first setting found in its cell style, row style, column style and Normal
        ''' (for the header row: the column's caption style and Fixed).</summary>
        Friend Class Look
            Public Back, Fore As Color, Font As Font, Format As String = "", DType As Type, Align As Integer = -1
        End Class

        Friend Function LookAt(r As Integer, c As Integer) As Look
            Dim l As New Look, chain As New List(Of CellStyle), cs As CellStyle = Nothing
            If r >= 0 AndAlso r < Rows.Count AndAlso Rows(r).Cells.TryGetValue(c, cs) Then chain.Add(cs)
            Dim col = If(c >= 0 AndAlso c < Cols.Count, Cols(c), Nothing)
            If r = 0 Then
                If col IsNot Nothing Then chain.Add(col.StyleFixed)
                chain.Add(Styles("Fixed"))
            Else
                If r > 0 AndAlso r < Rows.Count Then chain.Add(Rows(r).Style)
                If col IsNot Nothing Then chain.Add(col.Style)
                chain.Add(Styles("Normal"))
            End If
            For Each s In chain
                If s Is Nothing Then Continue For
                If l.Back.IsEmpty Then l.Back = s.BackColor
                If l.Fore.IsEmpty Then l.Fore = s.Fore
                If l.Font Is Nothing Then l.Font = s.FontSet
                If l.Format = "" Then l.Format = s.Format
                If l.DType Is Nothing Then l.DType = s.DataType
                If l.Align < 0 Then l.Align = s.Align
            Next
            If l.Back.IsEmpty Then l.Back = If(r = 0, SystemColors.Control, SystemColors.Window)
            If l.Fore.IsEmpty Then l.Fore = If(r = 0, SystemColors.ControlText, If(l.Back.R * 299 + l.Back.G * 587 + l.Back.B * 114 < 110000, Color.White, SystemColors.WindowText))
            If l.Font Is Nothing Then l.Font = Font
            If l.Align < 0 Then l.Align = If(r = 0, CInt(TextAlignEnum.CenterCenter), If(IsNum(GetData(r, c)), CInt(TextAlignEnum.RightCenter), 0))
            Return l
        End Function
#End Region
    End Class

    Public Class RowCollection
        Friend ReadOnly G As C1FlexGrid, L As New List(Of FlexRow)
        Friend Sub New(g As C1FlexGrid)
            Me.G = g
        End Sub
        Public Property DefaultSize As Integer = 19
        Public Property MinSize As Integer
        Public Property MaxSize As Integer
        Public Property Count As Integer
            Get
                Return L.Count
            End Get
            Set(value As Integer)
                Do While L.Count < value
                    L.Add(New FlexRow(G))
                Loop
                If L.Count > Math.Max(value, 1) Then
                    L.RemoveRange(Math.Max(value, 1), L.Count - Math.Max(value, 1))
                    G.RowsShrunk()
                End If
                G.Changed()
            End Set
        End Property
        Default Public ReadOnly Property Item(index As Integer) As FlexRow
            Get
                Return L(index)
            End Get
        End Property
    End Class

    Public Class ColumnCollection
        Friend ReadOnly G As C1FlexGrid, L As New List(Of FlexColumn)
        Friend Sub New(g As C1FlexGrid)
            Me.G = g
        End Sub
        Public Property Count As Integer
            Get
                Return L.Count
            End Get
            Set(value As Integer)
                Do While L.Count < value
                    L.Add(New FlexColumn(G))
                Loop
                If L.Count > value Then
                    L.RemoveRange(value, L.Count - value)
                    For Each r In G.Rows.L
                        If r.Data.Count > value Then r.Data.RemoveRange(value, r.Data.Count - value)
                        For Each k In r.Cells.Keys.Where(Function(x) x >= value).ToList()
                            r.Cells.Remove(k)
                        Next
                    Next
                End If
                G.Changed()
            End Set
        End Property
        Default Public ReadOnly Property Item(index As Integer) As FlexColumn
            Get
                Return L(index)
            End Get
        End Property
    End Class

    Public Class FlexRow
        Friend ReadOnly G As C1FlexGrid, Data As New List(Of Object), Cells As New Dictionary(Of Integer, CellStyle)
        Private _style As CellStyle
        Friend Sub New(g As C1FlexGrid)
            Me.G = g
        End Sub
        Public Property AllowEditing As Boolean = True
        Public Property Style As CellStyle
            Get
                Return _style
            End Get
            Set(value As CellStyle)
                _style = value
                G.Changed()
            End Set
        End Property
        Friend Function GetV(c As Integer) As Object
            Return If(c < Data.Count, Data(c), Nothing)
        End Function
        Friend Sub SetV(c As Integer, v As Object)
            Do While Data.Count <= c
                Data.Add(Nothing)
            Loop
            Data(c) = v
        End Sub
    End Class

    Public Class FlexColumn
        Friend ReadOnly G As C1FlexGrid, Style, StyleFixed As CellStyle
        Friend Width As Integer = -1
        Private _visible As Boolean = True
        Friend Sub New(g As C1FlexGrid)
            Me.G = g
            Style = New CellStyle(g, "")
            StyleFixed = New CellStyle(g, "")
        End Sub
        Friend ReadOnly Property W As Integer
            Get
                Return If(Width < 0, 64, Width)
            End Get
        End Property
        Public Property AllowEditing As Boolean = True
        Public Property ComboList As String = ""
        Public Property Visible As Boolean
            Get
                Return _visible
            End Get
            Set(value As Boolean)
                _visible = value
                G.Changed()
            End Set
        End Property
        Public Property DataType As Type
            Get
                Return Style.DataType
            End Get
            Set(value As Type)
                Style.DataType = value
            End Set
        End Property
        Public Property TextAlign As TextAlignEnum
            Get
                Return CType(Style.Align, TextAlignEnum)
            End Get
            Set(value As TextAlignEnum)
                Style.Align = value
                G.Changed()
            End Set
        End Property
        Public Property TextAlignFixed As TextAlignEnum
            Get
                Return CType(StyleFixed.Align, TextAlignEnum)
            End Get
            Set(value As TextAlignEnum)
                StyleFixed.Align = value
                G.Changed()
            End Set
        End Property
    End Class

    Public Class CellStyle
        Friend ReadOnly G As C1FlexGrid, Name As String
        Friend Fore As Color = Color.Empty, Align As Integer = -1, FontSet As Font
        Private _back As Color = Color.Empty, _format As String = ""
        Friend Sub New(g As C1FlexGrid, name As String)
            Me.G = g
            Me.Name = name
        End Sub
        Public Property DataType As Type
        Public Property BackColor As Color
            Get
                Return _back
            End Get
            Set(value As Color)
                _back = value
                G.Changed()
            End Set
        End Property
        ''' <summary>The grid's font until one is set.</summary>
        Public Property Font As Font
            Get
                Return If(FontSet, G.Font)
            End Get
            Set(value As Font)
                FontSet = value
                G.Changed()
            End Set
        End Property
        Public Property Format As String
            Get
                Return _format
            End Get
            Set(value As String)
                _format = If(value, "")
                G.Changed()
            End Set
        End Property
    End Class

    Public Class CellStyleCollection
        Private ReadOnly G As C1FlexGrid, D As New Dictionary(Of String, CellStyle)(StringComparer.OrdinalIgnoreCase)
        Friend Sub New(g As C1FlexGrid)
            Me.G = g
        End Sub
        ''' <summary>A new style under that name, or the one of that name already there (as StyleInfo made it).</summary>
        Public Function Add(name As String) As CellStyle
            If Not D.ContainsKey(name) Then D(name) = New CellStyle(G, name)
            Return D(name)
        End Function
        ''' <summary>Nothing when there is no style of that name.</summary>
        Default Public ReadOnly Property Item(name As String) As CellStyle
            Get
                ' Normal, Fixed and any other name give Nothing here until StyleInfo or Add
                ' creates that style. C1FlexGrid always holds its built-in styles, such as Normal
                ' and Fixed, so looking them up there never gives Nothing.
                Dim s As CellStyle = Nothing
                D.TryGetValue(name, s)
                Return s
            End Get
        End Property
    End Class

    Public Class CellRange
        Private ReadOnly G As C1FlexGrid
        Public ReadOnly r1, r2 As Integer
        Friend ReadOnly c1, c2 As Integer
        Friend Sub New(g As C1FlexGrid, row1 As Integer, col1 As Integer, row2 As Integer, col2 As Integer)
            Me.G = g
            ' The corners are put in order on construction. As a result, Select(rg) always puts
            ' the cursor on the top-left cell, and Selection cannot tell which corner holds the
            ' cursor. C1FlexGrid's CellRange keeps r1, c1, r2 and c2 as given and offers Normalize
            ' to order them.
            r1 = Math.Min(row1, row2) : r2 = Math.Max(row1, row2)
            c1 = Math.Min(col1, col2) : c2 = Math.Max(col1, col2)
        End Sub
        Public Property Style As CellStyle
            Get
                Dim s As CellStyle = Nothing
                If r1 >= 0 AndAlso r1 < G.Rows.Count Then G.Rows(r1).Cells.TryGetValue(c1, s)
                Return s
            End Get
            Set(value As CellStyle)
                For r = r1 To r2
                    For c = c1 To c2
                        G.SetCellStyle(r, c, value)
                    Next
                Next
            End Set
        End Property
        Public Property Checkbox As CheckEnum
            Get
                Return G.GetCellCheck(r1, c1)
            End Get
            Set(value As CheckEnum)
                For r = r1 To r2
                    For c = c1 To c2
                        G.SetCellCheck(r, c, value)
                    Next
                Next
            End Set
        End Property
    End Class

    Public Class HitTestInfo
        Public ReadOnly Property Row As Integer
        Public ReadOnly Property Column As Integer
        Friend Sub New(r As Integer, c As Integer)
            Row = r
            Column = c
        End Sub
    End Class

    Public Delegate Sub RowColEventHandler(sender As Object, e As RowColEventArgs)
    Public Delegate Sub BeforeMouseDownEventHandler(sender As Object, e As BeforeMouseDownEventArgs)

    Public Class RowColEventArgs
        Inherits EventArgs
        Public ReadOnly Property Row As Integer
        Public ReadOnly Property Col As Integer
        Public Property Cancel As Boolean
        Friend Sub New(r As Integer, c As Integer)
            Row = r
            Col = c
        End Sub
    End Class

    Public Class BeforeMouseDownEventArgs
        Inherits EventArgs
        Public ReadOnly Property X As Integer
        Public ReadOnly Property Y As Integer
        Public ReadOnly Property Button As MouseButtons
        Public ReadOnly Property Clicks As Integer
        Friend Sub New(e As MouseEventArgs)
            X = e.X : Y = e.Y : Button = e.Button : Clicks = e.Clicks
        End Sub
    End Class
End Namespace
