Imports System.Data.OleDb
Imports SearchTreeLib.SearchTree

Partial Public Class frmOption
    Inherits System.Windows.Forms.Form

#Region " Windows フォーム デザイナで生成されたコード "

#End Region

End Class
