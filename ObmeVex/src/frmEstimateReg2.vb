' Partial MDI child form class holding grid column fields, dates captured when the instance is
' created, and two lists for rows; the constructor builds the controls and Dispose frees the
' component container before the base form is disposed.
Option Explicit On

Imports System
Imports System.Drawing
Imports System.Windows.Forms
Imports System.ComponentModel
Imports System.Drawing.Drawing2D


<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmEstimateReg2
    Inherits frm1MdiChildParentNew

    'Windows Form 디자이너에 필요합니다.
    Private components As System.ComponentModel.IContainer

    Friend WithEvents DocTF As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents RequestTF As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TaxDiv As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents PriceLevel As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents OrgGoodsCount As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents OrgReserveDate As System.Windows.Forms.DataGridViewTextBoxColumn

    ''' <summary>
    ''' Now() is evaluated once per instance, during field initialization before the constructor
    ''' body runs, so these dates hold the creation time rather than the time they are read.
    ''' </summary>
    Private dtNow As DateTime = Now()

#Region "필드"
    Private strSelect As String = "-1"
    Private dtDateStart As Date = Now()
    Private dtDateEnd As Date = Now()

    Private aryDeleteRowEstimate As New ArrayList()
    Private aryDeleteRowObtain As New ArrayList()

    Private strBeginText As String = ""
#End Region

#Region "생성자 및 Dispose 메서드"
    Public Sub New()
        ' 이 호출은 디자이너에 필요합니다.
        InitializeComponent()
    End Sub

    'Form은 Dispose를 재정의하여 구성 요소 목록을 정리합니다.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The check skips the call when components is Nothing.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub
#End Region

End Class
