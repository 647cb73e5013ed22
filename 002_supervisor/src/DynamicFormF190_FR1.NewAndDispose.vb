' Holds the form's constructor, its disposal logic and private flags, counters and string lists
' that every part of this partial class can reach.
Imports RFIDLibrary
Imports RFIDLibrary.RFIDControl
Imports System.Collections.Generic

Imports System.Windows.Forms.DataVisualization.Charting
Imports System.Runtime.InteropServices

Partial Public Class DynamicFormF190_FR1
    Inherits System.Windows.Forms.Form

    Private connection As Boolean = False
    Private help_more_info As Boolean = False
    Private help1 As Boolean = False
    Private Count_list As Integer = 0
    Private Count2_list As Integer = 0
    Private read_information As Boolean = False
    Private Commands As New List(Of String)
    Private _source1 As New List(Of String)
    Private _source2 As New List(Of String)
    Private index_counter As Integer = 0
    Private k As Integer = 0
    Private list2 As New List(Of String)
    Private list3 As New List(Of String)

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form 重写 Dispose，以清理组件列表。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' Only an explicit Dispose call (disposing True) releases the component container; a
            ' finalizer call skips it.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Sits in Finally so the base form's cleanup still runs when disposing the components
            ' throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows 窗体设计器所必需的

End Class
