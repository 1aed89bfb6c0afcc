Imports System.Xml, System.IO, System.Net
Imports KellermanSoftware.NetSftpLibrary
Imports System.Security.Cryptography
Imports System.Text, System.Text.RegularExpressions
Imports System.Net.Http
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmSettings
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Each control field here is declared WithEvents, so Visual Basic wraps it in a property: any
    ''' method that names it in a Handles clause is attached when a control is assigned to the
    ''' field, and detached when the field is replaced or set to Nothing.
    ''' </summary>
    Friend WithEvents grpFileFormat As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' These buttons are ButtonX from the DotNetBar library, not the Windows Forms Button, so their
    ''' properties and events follow that class.
    ''' </summary>
    Friend WithEvents btnMode2 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btnFileExt As DevComponents.DotNetBar.ButtonX
    Friend WithEvents grpFTP As System.Windows.Forms.GroupBox
    Friend WithEvents chkRestServices As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' Label13 keeps its designer-generated name, and code that refers to it must use that name as
    ''' it stands.
    ''' </summary>
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents txtFTPSubFolder As System.Windows.Forms.TextBox
    Friend WithEvents chkIsSecureFTP As System.Windows.Forms.CheckBox
    Friend WithEvents btnTestFTP As DevComponents.DotNetBar.ButtonX
    Friend WithEvents lblpvPassword As System.Windows.Forms.Label
    Friend WithEvents txtUploadServerPassword As System.Windows.Forms.TextBox
    Friend WithEvents lblpvUserName As System.Windows.Forms.Label
    Friend WithEvents txtUploadServerUserName As System.Windows.Forms.TextBox
    Friend WithEvents lblPVServer As System.Windows.Forms.Label
    Friend WithEvents txtUploadServer As System.Windows.Forms.TextBox
    Friend WithEvents chkPosttoHTTP As System.Windows.Forms.CheckBox
    Friend WithEvents grpLocation As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtSubFolder As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' Two RadioButtons that share a parent container and keep AutoCheck on uncheck each other, so
    ''' checking one of these clears the other.
    ''' </summary>
    Friend WithEvents optFolder As System.Windows.Forms.RadioButton
    Friend WithEvents optUSB As System.Windows.Forms.RadioButton
    ''' <summary>
    ''' cmdBrowseLocation, like btnIndexFolderBrowse and btnNewIndexProfile, is a plain Windows
    ''' Forms Button, so its handlers use the standard Click event signature.
    ''' </summary>
    Friend WithEvents cmdBrowseLocation As System.Windows.Forms.Button
    Friend WithEvents txtRouteFolder As System.Windows.Forms.TextBox
    Friend WithEvents lblFileName As System.Windows.Forms.Label
    Friend WithEvents txtBaseName As System.Windows.Forms.TextBox
    Friend WithEvents TabWorkflow As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox15 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' chkFolderIndexing and chkFolderIndex further down are separate fields with nearly the same
    ''' name, so a change meant for one must not be made to the other.
    ''' </summary>
    Friend WithEvents chkFolderIndexing As System.Windows.Forms.CheckBox
    Friend WithEvents chkDesktopSearch As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents chkSoftKeyboard As System.Windows.Forms.CheckBox
    Friend WithEvents chkSPPageFlow As System.Windows.Forms.CheckBox
    Friend WithEvents chkPreviewBefore As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' A CheckBox reports its state through the Boolean Checked property; unless ThreeState is
    ''' turned on, CheckState can only be Checked or Unchecked.
    ''' </summary>
    Friend WithEvents chkPreviewAfter As System.Windows.Forms.CheckBox
    Friend WithEvents chkEnableEmail As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' This TabControl holds the tab pages declared above. Selecting a page by name or by index
    ''' depends on the order and names the pages have in its TabPages collection.
    ''' </summary>
    Friend WithEvents TabSettings As System.Windows.Forms.TabControl
    Friend WithEvents grpSourceFolder As System.Windows.Forms.GroupBox
    Friend WithEvents chkFolderIndex As System.Windows.Forms.CheckBox
    Friend WithEvents btnIndexFolderBrowse As System.Windows.Forms.Button
    Friend WithEvents txtIndexFolder As System.Windows.Forms.TextBox
    Friend WithEvents lblFileExt As System.Windows.Forms.Label
    Friend WithEvents lblMode2 As System.Windows.Forms.Label
    Friend WithEvents grpXMLCSV As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' Renaming any of these fields also requires updating each Handles clause that names it, or
    ''' those handlers stop being attached.
    ''' </summary>
    Friend WithEvents btnNewIndexProfile As System.Windows.Forms.Button

    ''' <summary>
    ''' This field holds Nothing until a text box is assigned to it, so code that reads it must
    ''' check for Nothing first.
    ''' </summary>
    Dim txtSelectedTextBox As TextBox

End Class
