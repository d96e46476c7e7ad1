' Holds the state of the main browser window: navigation and search flags, homepage and address
' strings, file reader and writer handles, a separately created Internet Explorer COM instance,
' the hosted AxWebBrowser controls, the tab strip, and the menu, status bar, toolbar and
' password-wizard fields. Fields declared WithEvents let methods in the class bind to their events
' through Handles clauses, and reassigning such a field moves those bindings to the new object.
' Implementing IMessageFilter obliges the class to supply PreFilterMessage, which sees window
' messages before dispatch once the form is passed to Application.AddMessageFilter. Private fields
' are shared only by the class's own methods, while Friend ones are also reachable from other
' types in the same assembly.
Imports SHDocVw
Imports mshtml
Imports System.Drawing.Drawing2D
Imports SecurityBrowser.galmelia.Service1
Imports Microsoft.Win32
Imports System.Windows.Forms
Imports System.Drawing
Imports System.Net.Mail
Imports System.Threading
Imports System.IO
Imports ActiproSoftware.UIStudio.TabStrip

Partial Public Class Form1
    Inherits System.Windows.Forms.Form
    Implements IMessageFilter

    ''' <summary>
    ''' Boolean fields start False and String fields start as Nothing until some method assigns
    ''' them, so code that reads a string before it is set must handle Nothing.
    ''' </summary>
    Private Bstop As Boolean
    Private goSearch As Boolean
    Private browserBusy As Boolean
    Private searchString As String
    Private helpFile As String
    Private addressString As String
    Private homepage1 As String
    Private homepage2 As String
    Private homepage3 As String
    Private homepage4 As String
    Private homepage5 As String

    Private eURL As String
    Private currentDirectory As String
    ''' <summary>
    ''' The stream and reader, like the writer sw further down, are kept as fields, so a file stays
    ''' open across method calls until it is closed or disposed.
    ''' </summary>
    Private fs As FileStream
    Private sr As StreamReader
    ''' <summary>
    ''' A class-level Dim declares a Private field.
    ''' </summary>
    Dim objCurMenuItem As ToolStripMenuItem
    Dim menuitem As String
    ''' <summary>
    ''' With no As clause this field is typed Object and starts as Nothing, which compiles only
    ''' under Option Strict Off.
    ''' </summary>
    Dim EndOfFile

    ''' <summary>
    ''' The initializer creates a separate Internet Explorer COM instance when the form is
    ''' constructed, before the constructor body runs, and WithEvents attaches any handlers declared
    ''' with Handles ie to it.
    ''' </summary>
    Private WithEvents ie As SHDocVw.InternetExplorer = New SHDocVw.InternetExplorerClass()
    Private WebDoc As mshtml.HTMLDocument
    Private x1 As Short
    Private field As mshtml.HTMLTextAreaElement
    Private x2 As Short
    ''' <summary>
    ''' A RegistryKey holds an open registry handle until it is closed or disposed.
    ''' </summary>
    Private regVersion As RegistryKey
    Private searchTermExists As Boolean
    Private keyValue As String
    Private addressExists As Boolean
    Private commandLineArgs() As String
    Private weatherZipCode As String
    ''' <summary>
    ''' As a WithEvents field, the Handles clauses follow whatever control is assigned here. Its
    ''' initializer runs before InitializeComponent, so Form1_Resize finds a browser before Form1_Load.
    ''' </summary>
    Friend WithEvents browser2 As New AxSHDocVw.AxWebBrowser()
    Private tabpage As TabStripPage
    ''' <summary>
    ''' Friend access lets other types in the assembly read or set this value, and as a Short it
    ''' holds at most 32767.
    ''' </summary>
    Friend selectedTab As Short

    Private position As Point
    Private fieldname As String
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents FileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TabStrip1 As ActiproSoftware.UIStudio.TabStrip.TabStrip
    Friend WithEvents TabStripPage1 As ActiproSoftware.UIStudio.TabStrip.TabStripPage
    Private textboxCounter As Short
    Friend WithEvents NewToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BrowserTabToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OpenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PrintToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PropertiesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CloseBrowserTabToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExitToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EditToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ViewToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GoToToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BackToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ForwardToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents StopToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RefreshToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SourceToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FavoritesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AddToFavoritesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SettingsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PopupBlockerToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HelpToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AxWebBrowser1 As AxSHDocVw.AxWebBrowser
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents StatusBarPanelURL As ToolStripStatusLabel
    Friend WithEvents ToolStripProgressBar1 As System.Windows.Forms.ToolStripProgressBar
    ''' <summary>
    ''' The brush owns a GDI+ resource and implements IDisposable, so a replaced brush keeps that
    ''' resource until it is disposed or finalized.
    ''' </summary>
    Private lgBrush As LinearGradientBrush
    Private startColor As Color
    Private endColor As Color
    Private x3 As Short
    Private currentDomain2 As String
    Private Domainindex As Short

    Friend WithEvents AxInet1 As AxInetCtlsObjects.AxInet
    Friend WithEvents FindOnThisPagectlFToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents AboutToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents OnlineHelpToolStripMenuItem As ToolStripMenuItem
    Private sw As StreamWriter
    Private x4 As Short
    ''' <summary>
    ''' A Windows Forms Timer raises Tick on the UI thread, so its handler can touch controls
    ''' directly, but the window does not respond while that handler runs.
    ''' </summary>
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Private mainHwnd As Integer
    Private possibleAd As Boolean
    Private currentDomain3 As String
    Private Domainindex2 As Short
    Private newDomain As String
    ''' <summary>
    ''' Because this field is typed Object, member calls made through it bind late, at run time.
    ''' </summary>
    Private pointer As Object
    Private homepageCounter As Short
    Private Go1HomePage As String
    Private ProductVer As String
    ''' <summary>
    ''' Inside this class the unqualified name DateDiff refers to this TimeSpan field and hides the
    ''' Visual Basic DateDiff function, which must be written as Microsoft.VisualBasic.DateDiff
    ''' here.
    ''' </summary>
    Private DateDiff As System.TimeSpan
    Private LastProductUpdate As DateTime
    ''' <summary>
    ''' A Short caps the day count at 32767, so assigning a larger value, such as a TimeSpan's Days
    ''' of 40000, throws OverflowException while integer overflow checks are on.
    ''' </summary>
    Private DaysDiff As Short
    Friend WithEvents HistoryToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents FormWizardToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents PasswordWizardToolStripMenuItem As ToolStripMenuItem
    Private doc As mshtml.HTMLDocument
    ''' <summary>
    ''' These Friend fields let other types in the assembly read and write the login flag and the
    ''' wizard's user name and password directly.
    ''' </summary>
    Friend goLogin As Boolean
    Friend PasswordWizardUsername As String
    Friend PasswordWizardPassword As String
    Private response As Short
    Private PasswordDone As Boolean
    Private UsernameDone As Boolean
    Private PasswordFieldFound As Boolean

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btn_go As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents btn_search As System.Windows.Forms.Button
    Friend WithEvents pic_back As System.Windows.Forms.PictureBox
    Friend WithEvents pic_news As System.Windows.Forms.PictureBox
    Friend WithEvents pic_forward As System.Windows.Forms.PictureBox
    Friend WithEvents pic_stop As System.Windows.Forms.PictureBox
    Friend WithEvents pic_refresh As System.Windows.Forms.PictureBox
    Friend WithEvents pic_home As System.Windows.Forms.PictureBox
    Friend WithEvents lbl_tooltip As System.Windows.Forms.Label
    Friend WithEvents pic_print As System.Windows.Forms.PictureBox
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents pic_music As System.Windows.Forms.PictureBox
    Friend WithEvents pic_history As System.Windows.Forms.PictureBox
    Friend WithEvents pic_email As System.Windows.Forms.PictureBox
    Friend WithEvents pic_weather As System.Windows.Forms.PictureBox
    Friend WithEvents pic_games As System.Windows.Forms.PictureBox
    Friend WithEvents pic_mediaPlayer As System.Windows.Forms.PictureBox
    Friend WithEvents pic_messenger As System.Windows.Forms.PictureBox
    Friend WithEvents pic_favorites As System.Windows.Forms.PictureBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents pic_formwizard As System.Windows.Forms.PictureBox
    Friend WithEvents cb_search As System.Windows.Forms.ComboBox
    Friend WithEvents cb_address As System.Windows.Forms.ComboBox
    ''' <summary>
    ''' These context menus use the older MenuItem classes rather than ToolStrip items, so their
    ''' click handlers attach to MenuItem.Click.
    ''' </summary>
    Friend WithEvents ContextMenuMail As System.Windows.Forms.ContextMenu
    Friend WithEvents CMOutlook As System.Windows.Forms.MenuItem
    Friend WithEvents CMYahoo As System.Windows.Forms.MenuItem
    Friend WithEvents CMMSN As System.Windows.Forms.MenuItem
    Friend WithEvents pic_password As System.Windows.Forms.PictureBox
    Friend WithEvents ContextMenuPassword As System.Windows.Forms.ContextMenu
    Friend WithEvents CMFillPassword As System.Windows.Forms.MenuItem
    Friend WithEvents CMNewPassword As System.Windows.Forms.MenuItem
    Friend WithEvents CMViewPasswords As System.Windows.Forms.MenuItem

End Class
