' Sets up the main form's construction and teardown and holds its private state; the constructor
' runs designer setup, and Dispose frees the components container before base disposal.
Option Strict On
Option Explicit On 
Imports DataGridExLib

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Skipping this when disposing is False keeps managed cleanup out of finalizer calls.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

#Region " メンバ参照 "
#End Region

#Region " メンバ変数 "
    ''' <summary>
    ''' Field initializers like this run after MyBase.New and before InitializeComponent.
    ''' </summary>
    Private pv_frmStartUp As New frmStartUp
    Private pv_bAllowDragDrop As Boolean = False
    Private pv_TvnSelectedNode As New System.Windows.Forms.TreeNode
    Private pv_TvnBeforeEditNode As New System.Windows.Forms.TreeNode
    Private pv_iSearchTreeBaseHeight As Integer = 0
    Private pv_iPrevRowBef As Integer = 0
    Private pv_bMultiRowAccessed As Boolean = False
#End Region

End Class
