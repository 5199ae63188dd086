Imports System.Runtime.InteropServices
Imports Quariza, Quariza.ViewStyles, Quariza.Grid, Quariza.Enums
Imports Quariza.Excel
Imports System.Threading.Thread
Imports System.ComponentModel


<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmEstimateRegByExcel
    Inherits frm1ShowDialogParent

    'Windows Form 디자이너에 필요함
    Private components As System.ComponentModel.IContainer

    '폼 크기
    Private dsExcelData As DataSet


End Class
