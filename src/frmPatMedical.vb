' Declares the form's control fields, its private state and its construction and disposal. Each
' control field is declared WithEvents so that handler methods can bind to it with Handles
' clauses. The constructor creates the controls through InitializeComponent. Dispose releases the
' components container before handing off to the base Form.
Imports System
Imports System.Data.SqlClient
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.ReportSource
Imports CrystalDecisions.Shared
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmPatMedical
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' A WithEvents field rewires its Handles-bound handlers whenever a new control instance is
    ''' assigned to it. Replacing a control therefore keeps its event wiring, but only if it is
    ''' assigned through the field.
    ''' </summary>
    Friend WithEvents txtsearchname As System.Windows.Forms.TextBox
    Friend WithEvents pansepat As System.Windows.Forms.Panel
    Friend WithEvents picExit As System.Windows.Forms.PictureBox
    Friend WithEvents Gridsepat As System.Windows.Forms.DataGridView
    Friend WithEvents PnlDiag As System.Windows.Forms.Panel
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents txtdisg As System.Windows.Forms.TextBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents txtdcode As System.Windows.Forms.TextBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents PicSave As System.Windows.Forms.PictureBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents txttreate As System.Windows.Forms.TextBox
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents txtblood As System.Windows.Forms.TextBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents RDft As System.Windows.Forms.RadioButton
    Friend WithEvents RDcm As System.Windows.Forms.RadioButton
    Friend WithEvents Cmbvitals As System.Windows.Forms.ComboBox
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents txtsevalue As System.Windows.Forms.TextBox
    Friend WithEvents cmblogical As System.Windows.Forms.ComboBox
    Friend WithEvents cmbsesex As System.Windows.Forms.ComboBox
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents cmbsetxtsearch As System.Windows.Forms.ComboBox
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents txtsearch As System.Windows.Forms.TextBox
    Friend WithEvents PicDelete As System.Windows.Forms.PictureBox
    Friend WithEvents PicAddNew As System.Windows.Forms.PictureBox
    Friend WithEvents Button2 As System.Windows.Forms.Button

#Region "Global declaration"
    ''' <summary>
    ''' Assigning Nothing to an Integer yields 0, so rxId starts at the same value as the other
    ''' Integer fields.
    ''' </summary>
    Private rxId As Integer = Nothing
    Private icd9ID As Integer
    Private vis As Integer
    Private patientId As Integer
    Private PatNameLa As String
    Private SelectQ As String
    Private SelectQ1 As String
    Private Cond As String
    Private SearchOpt As Boolean
    Private firstLoadDoc As Boolean
    Private firstLoadPat As Boolean
    Private SelectDoc As Boolean
    Private SelectPat As Boolean
    Private count As Integer
    ''' <summary>
    ''' These two strings start as empty strings, while SelectQ, SelectQ1 and Cond start as Nothing.
    ''' </summary>
    Private wCond As String = ""
    Private searchtxt As String = ""
#End Region

    ''' <summary>
    ''' InitializeComponent must run before any control field is read, because the fields hold
    ''' Nothing until it creates and assigns them.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block runs MyBase.Dispose even if disposing the container throws, so the
        ' form's own resources are still released.
        Try
            ' The container is disposed only on an explicit Dispose call, when disposing is True.
            ' The IsNot Nothing check covers a form whose container was never created.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
