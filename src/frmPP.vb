Imports System.ComponentModel
Imports System.Data.OleDb

Imports Microsoft.Win32


<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmPP
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' The form's controls are declared WithEvents, so methods can subscribe to their events with
    ''' Handles clauses. Friend access lets other code in the same assembly reach them directly.
    ''' Each field stays Nothing until InitializeComponent assigns it.
    ''' </summary>
    Friend WithEvents txtDefinition As System.Windows.Forms.TextBox
    Friend WithEvents pnlTables As System.Windows.Forms.Panel
    Friend WithEvents pnlBott As System.Windows.Forms.Panel
    Friend WithEvents pnlTableControls As System.Windows.Forms.Panel
    Friend WithEvents cmdFirst As System.Windows.Forms.Button
    Friend WithEvents cmdLast As System.Windows.Forms.Button
    Friend WithEvents cmdPrev As System.Windows.Forms.Button
    Friend WithEvents cmdNext As System.Windows.Forms.Button
    Friend WithEvents cmdSave As System.Windows.Forms.Button
    Friend WithEvents cmbNavamsa As System.Windows.Forms.ComboBox
    Friend WithEvents cmbHouse As System.Windows.Forms.ComboBox
    Friend WithEvents cmbPlanet As System.Windows.Forms.ComboBox
    Friend WithEvents cmbLagna As System.Windows.Forms.ComboBox
    Friend WithEvents pnlTop1 As System.Windows.Forms.Panel
    Friend WithEvents tbs1 As System.Windows.Forms.ToolStrip
    Friend WithEvents lblLagna As System.Windows.Forms.Label
    Friend WithEvents lblHouse As System.Windows.Forms.Label
    Friend WithEvents lblPlanet As System.Windows.Forms.Label
    Friend WithEvents lblNavamsa As System.Windows.Forms.Label
    Friend WithEvents optPlanetPred As System.Windows.Forms.RadioButton
    Friend WithEvents optNavamsaPred As System.Windows.Forms.RadioButton
    Friend WithEvents optLagneshPred As System.Windows.Forms.RadioButton
    Friend WithEvents optLagnaPred As System.Windows.Forms.RadioButton
    Friend WithEvents optVimDasaPred As System.Windows.Forms.RadioButton
    Friend WithEvents optAspectsPred As System.Windows.Forms.RadioButton
    Friend WithEvents lblDL4 As System.Windows.Forms.Label
    Friend WithEvents cmbDL4 As System.Windows.Forms.ComboBox
    Friend WithEvents lblDL3 As System.Windows.Forms.Label
    Friend WithEvents lblDL2 As System.Windows.Forms.Label
    Friend WithEvents lblDL1 As System.Windows.Forms.Label
    Friend WithEvents lblDasaSys As System.Windows.Forms.Label
    Friend WithEvents cmbDL3 As System.Windows.Forms.ComboBox
    Friend WithEvents cmbDL2 As System.Windows.Forms.ComboBox
    Friend WithEvents cmbDL1 As System.Windows.Forms.ComboBox
    Friend WithEvents cmbDasaSys As System.Windows.Forms.ComboBox
    Friend WithEvents lblID As System.Windows.Forms.Label
    Friend WithEvents pnlDataGrid As System.Windows.Forms.Panel
    Friend WithEvents dg1 As System.Windows.Forms.DataGridView
    Friend WithEvents lblRasi As System.Windows.Forms.Label
    Friend WithEvents cmbRasi As System.Windows.Forms.ComboBox
    Friend WithEvents lblLordOf As System.Windows.Forms.Label
    Friend WithEvents cmbLordOf As System.Windows.Forms.ComboBox
    Friend WithEvents optHousePred As System.Windows.Forms.RadioButton
    Friend WithEvents cmdClose As System.Windows.Forms.Button
    Friend WithEvents spl1 As System.Windows.Forms.Splitter
    Friend WithEvents vs1 As System.Windows.Forms.PictureBox
    Friend WithEvents tabLanguages As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    ''' <summary>
    ''' Because this is a Windows Forms Timer, its Tick events run on the UI thread, so a handler
    ''' can read and change the form's controls without marshalling calls across threads.
    ''' </summary>
    Friend WithEvents tmrSave As System.Windows.Forms.Timer
    Friend WithEvents vs2 As System.Windows.Forms.PictureBox
    Friend WithEvents chkImport As System.Windows.Forms.CheckBox
    Friend WithEvents cmdDelete As System.Windows.Forms.Button
    Friend WithEvents optYoginiDasaPred As System.Windows.Forms.RadioButton
    Friend WithEvents optLKDasaPred As System.Windows.Forms.RadioButton
    Friend WithEvents optPanchang As System.Windows.Forms.RadioButton
    Friend WithEvents lblPIV As System.Windows.Forms.Label
    Friend WithEvents lblPI As System.Windows.Forms.Label
    Friend WithEvents LinkLabel1 As System.Windows.Forms.LinkLabel
    Friend WithEvents lblMissingRecords As System.Windows.Forms.Label
    Friend WithEvents chkClients As System.Windows.Forms.CheckBox
    Friend WithEvents tbsRight As System.Windows.Forms.TabControl
    Friend WithEvents tabImport As System.Windows.Forms.TabPage
    Friend WithEvents tabClients As System.Windows.Forms.TabPage
    Friend WithEvents pnlImport As System.Windows.Forms.Panel
    Friend WithEvents dgImport As System.Windows.Forms.DataGridView
    Friend WithEvents lblWait As System.Windows.Forms.Label
    Friend WithEvents pnlClients As System.Windows.Forms.Panel
    Friend WithEvents picClient As System.Windows.Forms.PictureBox
    Friend WithEvents cmbClients As System.Windows.Forms.ComboBox
    Friend WithEvents chkClientOnly As System.Windows.Forms.CheckBox
    Friend WithEvents chkStretch As System.Windows.Forms.CheckBox
    Friend WithEvents cmdClientRefresh As System.Windows.Forms.Button
    Friend WithEvents cmdClientHelp As System.Windows.Forms.Button

    ''' <summary>
    ''' The field initializer fills this five-element array when the form is constructed, before the
    ''' body of New runs InitializeComponent.
    ''' </summary>
    Private instantJPGs() As String = {"spasht", "lagna", "navam", "vim", "subs"}
    ''' <summary>
    ''' Both of these flags start True, so any code that reads them sees the enabled state until
    ''' something sets them to False.
    ''' </summary>
    Private clientShowMode As Boolean = True
    Private showOnlyForClient As Boolean = True
    ''' <summary>
    ''' These arrays and strings get no initializer, so they hold Nothing until code assigns them;
    ''' code that reads them earlier must allow for that.
    ''' </summary>
    Private tbCLData() As String
    Private clINIFN, SelectedTBName As String
    Private CurrTbName As enumPPTables
    Private cri As Integer
    ''' <summary>
    ''' AvoidRecurse starts False, like every Boolean field here without an initializer.
    ''' </summary>
    Private AvoidRecurse As Boolean
    ''' <summary>
    ''' Dim at class level declares Private fields. Each of these ItemNData arrays stays Nothing
    ''' until it is assigned, so reading its length or elements before then throws.
    ''' </summary>
    Dim rasis(), plnames(), housenames(), vimplnames(), yoginiNames(), lkplnames() As ItemNData
    Dim panchangparams(), tithis(), nakshatras(), yogas(), karans(), weekdays() As ItemNData

    Friend showMode As enumPPTables
    Friend showParamsExtra As String
    Private cp, cl, cloh, cn, ch, cr As Integer
    Friend CurrDBFilePath, CurrDBFileName As String
    Private objDT As DataTierAccess
    ''' <summary>
    ''' FormLoaded starts False and stays False until some code sets it.
    ''' </summary>
    Private FormLoaded As Boolean
    Private RowTags() As String
    Private MultiSpacePrompt As Boolean
    ''' <summary>
    ''' dtImport starts as Nothing, so code that uses it must first check that a table has been
    ''' assigned.
    ''' </summary>
    Private dtImport As DataTable = Nothing
    ''' <summary>
    ''' useThreadingForImport starts False, so any code that branches on it takes the False path
    ''' unless something changes the flag.
    ''' </summary>
    Private useThreadingForImport As Boolean = False
    Private selfRowTo As Integer
    Private hiddenBands() As Integer
    Private boldBands() As Integer
    Private dragstart As Boolean
    ''' <summary>
    ''' tmrSaveCount starts at zero when the form is created.
    ''' </summary>
    Private tmrSaveCount As Integer = 0
    ''' <summary>
    ''' StopInsertingMissingRecords starts False, like the other Boolean fields that have no
    ''' initializer.
    ''' </summary>
    Private StopInsertingMissingRecords As Boolean

    ''' <summary>
    ''' InitializeComponent creates the controls and assigns them to the WithEvents fields, so any
    ''' code that uses those controls must run after this call.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes MyBase.Dispose run even if disposing the components container
        ' throws, so the base form always releases its own resources.
        Try
            ' The components container is disposed only on an explicit Dispose call, when
            ' disposing is True, and only if it exists. AndAlso short-circuits, so the Nothing
            ' check runs first and guards the Dispose call.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
