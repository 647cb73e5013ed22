' Holds the form's shared state fields, a constructor that builds the designer controls, and a
' disposal override that releases designer components before the base form cleans itself up.
Imports RFIDLibrary
Imports RFIDLibrary.RFIDControl
Partial Public Class DynamicFormF190_EU
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer

    Dim connection As Boolean = False
    Dim help_more_info As Boolean = False
    Dim help1 As Boolean = False
    Dim Count_list As Integer = 0
    Dim Count2_list As Integer = 0
    Dim read_information As Boolean = False
    Dim Commands As New List(Of String)
    Dim _source1 As New List(Of String)
    Dim _source2 As New List(Of String)
    Dim index_counter As Integer = 0
    Dim k As Integer = 0
    Dim list2 As New List(Of String)
    Dim list3 As New List(Of String)
    Dim MyLine As Integer = 4
    Dim MyTempList As New List(Of String)

    ''' <summary>
    ''' InitializeComponent must run first so the designer-created controls exist before the new
    ''' form is used.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' Components are released only on an explicit Dispose call, not during finalization,
            ' and are skipped when components is Nothing.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Running this in Finally means the base form is still disposed even if releasing
            ' components throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
