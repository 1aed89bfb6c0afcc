' Declares one part of a designer-generated partial form class. It holds the constructor, the
' disposal override and the form-wide state: viewer, ribbon, layout and status controls;
' fixed-size arrays for editable controls with their types and patterns; lists for required and
' hidden fields; and strings, tables and flags for server, project, folder and document values.
' The constructor has to run before any control field is touched. Dispose frees the component
' container first and then passes disposal on to the base form.
Imports System.io
Imports DevComponents.Dotnetbar
Imports GdPicture11
Imports System.Windows.Forms.Screen
Imports O2S.Components.PDF4NET
Imports Softek.Barcode.Pdf417enc
Imports Softek.Barcode.QRcodeenc
Imports QlmLicenseLib
Imports System.Data.SqlClient
Imports O2S.Components.PDF4NET.CMap

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmIndexDesktop
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Until InitializeComponent runs, the WithEvents control fields below hold Nothing, so nothing
    ''' that touches the controls can come before this call.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The container is released only on an explicit dispose (disposing is True) and only if it
        ' exists, so the finalizer path never touches managed components.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base call runs on every path, whichever way the check above went, so the form's own
        ' handle and resources are always released.
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cmdBack As System.Windows.Forms.PictureBox
    Friend WithEvents SplitContainer2 As System.Windows.Forms.SplitContainer
    Friend WithEvents SplitContainer3 As System.Windows.Forms.SplitContainer
    Friend WithEvents GroupIndexFile As System.Windows.Forms.GroupBox
    Friend WithEvents cmdGotoSvr As System.Windows.Forms.Button
    Friend WithEvents FolderBrowserDialog1 As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents GdViewer1 As GdPicture11.GdViewer
    Friend WithEvents lblMouse As System.Windows.Forms.Label
    Friend WithEvents chkPreserveProperties As System.Windows.Forms.CheckBox
    Friend WithEvents PanelIndexFile As System.Windows.Forms.Panel
    Friend WithEvents DateTimePicker1 As System.Windows.Forms.DateTimePicker
    Friend WithEvents ribbonIndexing As DevComponents.DotNetBar.RibbonBar
    Friend WithEvents ribbonBar5 As DevComponents.DotNetBar.RibbonBar
    Friend WithEvents btnFitWidth As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents btnZoomWindow As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents btnZoomIn As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents btnZoomOut As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents RibbonIO As DevComponents.DotNetBar.RibbonBar
    Friend WithEvents btnCLoseIndexing As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents btnClearIndex As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents btnShowKeyboard As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents btnTurn As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents btnPan As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents btnDeleteDoc As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents btnNextFile As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents btnIndexDoc As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ButtonItem3 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents btnOCRField As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents ItemContainer1 As DevComponents.DotNetBar.ItemContainer
    Friend WithEvents ItemContainer2 As DevComponents.DotNetBar.ItemContainer
    Friend WithEvents PBarPage As System.Windows.Forms.ProgressBar
    Friend WithEvents lblPage As System.Windows.Forms.Label

#Region "APP VARIABLES"
    Dim myTextControl As TextBox
    Dim myComboControl As ComboBox
    Dim myDateControl As DateTimePicker
    Dim myFirstControl As TextBox
    Dim CurrentEditCOntrol As Integer = 1
    Dim EditableCount As Integer = 0
    ''' <summary>
    ''' A Visual Basic array declaration names the upper bound, so an itemCount of 30 gives each
    ''' array below 31 slots, indexed 0 to 30.
    ''' </summary>
    Const itemCount As Integer = 30
    Dim theImage As PictureBox
    Private DropDownBox(itemCount) As ComboBox
    Private imgKeyBoard As PictureBox
    Dim dScale As Double
    Dim blnClipWelllogs As Boolean = False
    Dim BarcodeString As String
    Dim FilePathString As String

#End Region

#Region "App Datatypes"
    ''' <summary>
    ''' These four arrays share the same bound, so one index can address matching slots in all of
    ''' them.
    ''' </summary>
    Private EditableControls(itemCount) As Control
    Private EditableControlTypes(itemCount) As String
    Private ComboControlIsItemValueField(itemCount) As Boolean
    Private EditableRegexValues(itemCount) As String
    ''' <summary>
    ''' These ArrayLists start empty and store untyped Object items, so values read back need a
    ''' cast; nothing ties the three hidden-field lists to the same length.
    ''' </summary>
    Private arrRequiredFields As New Collections.ArrayList()
    Private arrHiddenFieldName As New Collections.ArrayList()
    Private arrHiddenFieldValue As New Collections.ArrayList()
    Private arrHiddenFieldType As New Collections.ArrayList()
    Private docCount As Integer = 0
#End Region
    Dim totalfields As Integer
    Dim zipFolder As String
    Dim FormLoadErr As String = ""

    'Project Variables
    Private PVServerName As String = ""
    Private PVProjectName As String = ""
    ''' <summary>
    ''' These Hashtables start empty and take Object keys and values; Add throws on a duplicate key,
    ''' while assigning through the indexer overwrites the existing entry.
    ''' </summary>
    Private PVarrFolder As New Collections.Hashtable()
    Private PVarrSubFolder1 As New Collections.Hashtable()
    Private PVarrSubFolder2 As New Collections.Hashtable()
    Private myClonedPage As Integer

    ''' <summary>
    ''' The control-name strings, like the value strings below, start as empty strings rather than
    ''' Nothing, so comparing or joining them is safe before they are first set.
    ''' </summary>
    Private PVFolder_ControlName As String = ""
    Private PVSubFolder1_ControlName As String = ""
    Private PVSubFolder2_ControlName As String = ""
    Private PVDocName_ControlName As String = ""

    Private PVFolder As String = ""
    Private PVSubFolder1 As String = ""
    Private PVSubFolder2 As String = ""
    Private PVDocName As String = ""

    Private PVFolder_IsNew As Boolean = False
    Private PVSubFolder1_IsNew As Boolean = False
    Private PVSubFolder2_IsNew As Boolean = False
    Private blnRejectedOnce As Boolean = False
    Dim myTitleDefault As String
    Dim locPatientID As String
    ''' <summary>
    ''' This flag has no initializer, so it starts False like the other Boolean fields.
    ''' </summary>
    Private _matchRegexPattern As Boolean

End Class
