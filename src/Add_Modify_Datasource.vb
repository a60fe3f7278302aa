' Declares a Windows Forms dialog's controls as fields (panels, labels, link labels, combo boxes,
' a check box and text boxes), plus a few session values, a constructor that calls
' InitializeComponent, and a Dispose override that releases them. Option Compare Text makes string
' comparisons with = or Like in this file case-insensitive.
Option Compare Text
Imports System.Data.SqlClient
Partial Public Class Add_Modify_Datasource
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets handlers in the class attach to these controls through Handles clauses, and
    ''' assigning a new control to a field moves those handlers to it.
    ''' </summary>
    Friend WithEvents p_ServerSettings As System.Windows.Forms.Panel
    Friend WithEvents p_DatabaseSettings As System.Windows.Forms.Panel
    Friend WithEvents p_GeneralSettings As System.Windows.Forms.Panel
    Friend WithEvents Caption As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents SelectedCrawlerMode As System.Windows.Forms.ComboBox
    Friend WithEvents DataCollectionMode As System.Windows.Forms.ComboBox
    Friend WithEvents DataCollectionInfo As System.Windows.Forms.Label
    Friend WithEvents DataCollectionModeTitle As System.Windows.Forms.GroupBox
    Friend WithEvents RemoveScripts As System.Windows.Forms.CheckBox
    Friend WithEvents p_Schedule As System.Windows.Forms.Panel
    Friend WithEvents DatabaseName As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents UserName As System.Windows.Forms.TextBox
    Friend WithEvents Password As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Server As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents LinkLabel1 As System.Windows.Forms.LinkLabel
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents SelectDatabaseType As System.Windows.Forms.ComboBox
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents LinkLabel9 As System.Windows.Forms.LinkLabel
    Friend WithEvents l_3 As System.Windows.Forms.Label
    Friend WithEvents l_5 As System.Windows.Forms.Label
    Friend WithEvents l_4 As System.Windows.Forms.Label
    Friend WithEvents l_2 As System.Windows.Forms.Label
    Friend WithEvents l_1 As System.Windows.Forms.Label
    Friend WithEvents l_0 As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents p_Welcome As System.Windows.Forms.Panel

    ''' <summary>
    ''' Other code can set or read these fields directly, and nothing here assigns them, so each
    ''' starts as Nothing.
    ''' </summary>
    Public LoadThisSession As String
    Public LastIP As String
    Public SelectedServerAddress As String
    ''' <summary>
    ''' Dim at class level makes these fields Private, with pagenumber starting at 0 and Schedule at
    ''' Nothing.
    ''' </summary>
    Dim OriginalName As String
    Dim pagenumber As Long
    Dim Schedule As c_Scheduling

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' components can be Nothing, and it is released only on an explicit Dispose, never from
        ' the finalizer path.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' Runs on both paths so the base Form still releases its own resources.
        MyBase.Dispose(disposing)
    End Sub

End Class
