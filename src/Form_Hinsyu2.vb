' Designer half of the form, holding 31-slot label, grid and status arrays, sort and drag state, a
' 100-entry master copy buffer, and a Dispose that frees designer components first.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Form_Hinsyu2
    Inherits System.Windows.Forms.Form

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' A VB array declared with (30) has 31 elements, indices 0 through 30.
    ''' </summary>
    Dim lbHakari(30) As Label
    Dim lstHakari(30) As C1.Win.C1FlexGrid.C1FlexGrid
    Dim tpManager As TabPageManager

    ' Form_HinsyuMaster.m_Mode: 0 adds a product, anything else edits one.
    Private Enum EN_MODE
        Add = 0
        Update = 1
    End Enum

    Private m_DragNo As Integer
    Private m_Hakari(30) As T_StatusMemory

    'ソート用フィールド変数
    Private m_SortCol As Integer
    Private m_SortDir As Integer

    ''' <summary>
    ''' Starts at -1, outside the 0 to 99 index range of m_CopyMst.
    ''' </summary>
    Private m_CopyNo As Integer = -1
    Private m_CopyMst(99) As T_Master

    Public Sub New()
        InitializeComponent()
    End Sub

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' Only frees components on an explicit Dispose and when the designer created a
            ' container.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Inside Finally, so the base form is disposed even if components.Dispose throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
