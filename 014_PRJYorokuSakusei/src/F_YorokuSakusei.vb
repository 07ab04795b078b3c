' Defines the designer-held part of a form built on ComControl.ComYorokuForm, with `Option Compare
' Text` making string comparisons in this file case-insensitive. It declares the form's controls
' as WithEvents fields alongside two shared state objects, an EntityPage and a YorokuValueManager,
' each created when the form is instantiated. The load and modified flags and the two string
' properties carry state that the rest of the class reads. Construction runs InitializeComponent,
' and disposal releases the component container before handing off to the base form.
Option Compare Text

Imports PRJ_DBAccess.DBAccess
Imports PRJ_DBAccess.ORAClientAccess
Imports ComControl.YorokuShare
Imports ComLib
Imports ComLib.ShareConstans

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class F_YorokuSakusei
    Inherits ComControl.ComYorokuForm

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' These fields have no initializer, so each is Nothing until assigned. Because they are
    ''' WithEvents, reassigning one moves any Handles-bound event handlers to the new instance.
    ''' </summary>
    Friend WithEvents btnUndo As System.Windows.Forms.Button
    Friend WithEvents btnRedo As System.Windows.Forms.Button
    Friend WithEvents Panel6 As System.Windows.Forms.Panel
    Friend WithEvents btnClose As ComControl.ComButton
    Friend WithEvents boxKeisen As PRJ_YorokuSakusei.KeisenStyleBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents numBairitu As PRJ_YorokuSakusei.YorokuNumber
    Friend WithEvents btnGakusyu As ComControl.ComButton
    Friend WithEvents tvwLink As System.Windows.Forms.TreeView
    Friend WithEvents lstLink As System.Windows.Forms.ListBox
    Friend WithEvents btnUnlink As ComControl.ComButton
    Friend WithEvents btnGaikokugo As ComControl.ComButton
    Friend WithEvents btnTokubetuKatudo As ComControl.ComButton
    Friend WithEvents btnKodoKiroku As ComControl.ComButton
    Friend WithEvents btnHaihu As System.Windows.Forms.Button
    Friend WithEvents pnlLine As System.Windows.Forms.Panel
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents chkDisplay2 As PRJ_YorokuSakusei.YorokuCheckBox
    Friend WithEvents chkDisplay1 As PRJ_YorokuSakusei.YorokuCheckBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents lblSyoshiki As System.Windows.Forms.Label
    Friend WithEvents Panel1 As PRJ_YorokuSakusei.YorokuPreviewPanel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Panel7 As System.Windows.Forms.Panel
    Friend WithEvents ComYorokuPicture3 As ComControl.ComYorokuPicture
    Friend WithEvents lblTitle As System.Windows.Forms.Label
    Friend WithEvents ComYorokuPicture1 As ComControl.ComYorokuPicture
    Friend WithEvents Panel8 As System.Windows.Forms.Panel
    Friend WithEvents chkTeisei As System.Windows.Forms.CheckBox
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents btnReturn As ComControl.ComButton
    Friend WithEvents Panel9 As System.Windows.Forms.Panel
    Friend WithEvents pnlHyoSize As System.Windows.Forms.Panel
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents pnlLineBase As System.Windows.Forms.Panel
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents pnlKeisenBase As System.Windows.Forms.Panel
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents pnlCellBase As System.Windows.Forms.Panel
    Friend WithEvents pnlCombine As System.Windows.Forms.Panel
    Friend WithEvents Panel10 As System.Windows.Forms.Panel
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents chkHougan As System.Windows.Forms.CheckBox
    Friend WithEvents btnKyokaSyoken As ComControl.ComButton
    Friend WithEvents chkHennyugaku As ComControl.ComCheckBox
    Friend WithEvents chkNyugaku As ComControl.ComCheckBox

    '画面構成要素保持したquadオブジェクト
    Dim _EntityPage As New EntityPage

    'コントロールの状態管理　
    Dim _ValueManager As New YorokuValueManager

    ''' <summary>
    ''' Starts True when the form is constructed, so any code that checks it treats the form as
    ''' still loading until it is set to False.
    ''' </summary>
    Dim _LoadFlag As Boolean = True     '画面ロード中はTrue
    ''' <summary>
    ''' Starts False, so a freshly constructed form counts as unchanged until code in the class sets
    ''' it.
    ''' </summary>
    Dim _Modified As Boolean = False
    ''' <summary>
    ''' These auto-properties default to String.Empty rather than Nothing, so readers see an empty
    ''' string unless a caller assigns something else.
    ''' </summary>
    Public Property 書式名 As String = String.Empty
    Public Property テンプレート As String = String.Empty

    ''' <summary>
    ''' InitializeComponent runs first, so the control fields can be used once the constructor
    ''' returns.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes sure the base form is disposed even if disposing the component
        ' container throws.
        Try
            ' The container is released only on an explicit Dispose call (disposing True) and only
            ' when it exists.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
