Imports System.IO
Imports System.Security.Cryptography
Imports System.Security.Permissions
Imports Microsoft.Win32
Imports System.Runtime.Serialization.Formatters.Binary
Imports System.Threading
Imports System.ComponentModel
Imports Gma.QrCodeNet.Encoding
Imports Gma.QrCodeNet.Encoding.Windows.Forms
Imports System.Drawing.Printing
Imports System.Drawing
Imports System.Drawing.Color
Imports System.Drawing.Drawing2D
Imports System.Drawing.Brush

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class Form1

    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Booleans declared with False and integers declared with 0 already hold that default, so
    ''' these start values only make the first state explicit.
    ''' </summary>
    Public NetworkAvailability As Boolean = False                       'Variable to check whether there is network connection.
    Private HowManyAreEmpty As Integer = 0                              'An integer to store how many of the components are empty.
    Private HowManyEditEmpty As Integer = 0                             'An integer to store how many of the components are empty in the edit tab.
    ''' <summary>
    ''' Each thread field stays Nothing until a thread is created and assigned, so it must be
    ''' checked before IsAlive, Join or Abort is used on it.
    ''' </summary>
    Private TestConnectionThread As System.Threading.Thread             'TestConnectionThread object.
    Private TestConnectionStatus As Boolean = False                     'The state of the TestConnectionThread.
    Public MsgBoxResultStatus As Boolean = False                        'Whether Yes was the answer in AskYesOrNo.
    Public OpenWithFileDirectory As String                              'Initializing the variable to be used for the OpenWithFileDirectory procedure.
    Private ValidOrInvalid As Boolean = False                           'A variable to determine validity of records.
    Private OnlineNewUploadThread As System.Threading.Thread            'OnlineNewUploadThread object.
    ''' <summary>
    ''' The three lists are created with the form, so they start empty and are never Nothing unless
    ''' reassigned. Being Public, code outside this class can change them too.
    ''' </summary>
    Public FilesNotUploadedSource As New ArrayList                      'Initializing the variable to store the files not uploaded -- source.
    Public FilesNotUploadedDestination As New ArrayList                 'Initializing the variable to store the files not uploaded -- destination.
    Public FilesNotUploadedNRIC As New ArrayList                        'Initializing the variable to store the files not uploaded -- NRIC.
    ''' <summary>
    ''' The string fields here have no initializer and begin as Nothing, not as an empty string,
    ''' until something assigns them.
    ''' </summary>
    Private FileNameOutside As String                                   'StreamWriter's Filename.
    Private StoreObfuscatedNRIC As String                               'Storing the ObfuscatedNRIC.
    Private ListDirectoryThread As System.Threading.Thread              'ListDirectoryThread object.
    Private SplittedStringForEditListBox1 As String                     'SplittedString...
    Private EditingSessionStatus As Boolean = False                     'The status of the editing session.
    ''' <summary>
    ''' A new form always starts in the Create state.
    ''' </summary>
    Private WhichTab As Integer = 1                                     'Determine which Tab are we at. '1State for Create, 2State for Edit, 3State for Settings, 4State for About.
    Private StoreCreateNRIC As String                                   'Storing the Create NRIC.
    Private StoreEditNRIC As String                                     'Storing the Edit NRIC.
    Private DownloadFileAndSplitThread As System.Threading.Thread       'DownloadFileAndSplit object.
    ''' <summary>
    ''' The array stays Nothing until it is assigned, so reading its Length or any element before
    ''' that throws.
    ''' </summary>
    Public SplittedArray() As String                                    'Storing the split array.
    ''' <summary>
    ''' This field has no initializer and so begins as False.
    ''' </summary>
    Private CorruptedFile As Boolean                                    'Private boolean to check if the file is corrupted.
    Private StoreEditObfuscatedNRICandItem As String                    'Storing the EditObfuscatedNRIC & Item.
    Private StoreEditObfuscatedNRIC As String                           'Storing the EditObfuscatedNRIC.
    Private StoreEditObfuscatedNRICandItemSlash As String               'Storing the EditObfuscatedNRICandItemSlash.
    Private OnlineEditUploadThread As System.Threading.Thread           'The Thread for Editing Status.
    Private DeleteOnlineFileThread As System.Threading.Thread           'The Thread for Deleting Online File.
    Private BalloonHint As New ToolTip                                  'Tooltip.
    Public NetworkDotClickCount As Integer = 0                          'An integer to store the clicks on the network dot.

#Region " Windows Form Designer generated code "

    ''' <summary>
    ''' InitializeComponent must stay the first call. Until it runs every WithEvents control field
    ''' below is Nothing, and none of their Handles-bound event handlers are attached.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' The debugger steps over this method rather than into it.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes the base form release its handle and child controls even if
        ' disposing the components container throws.
        Try
            ' A False value means the call came from the finalizer, where other managed objects
            ' must not be touched, so the container is disposed only on an explicit Dispose. The
            ' container can also be Nothing when the form holds no non-control components.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    ''' <summary>
    ''' The container is only released through Dispose above, so anything placed in it lives as long
    ''' as the form.
    ''' </summary>
    Private components As System.ComponentModel.IContainer

    Friend WithEvents CreateTextBox6 As System.Windows.Forms.DateTimePicker
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents UILabel4 As System.Windows.Forms.Label
    Friend WithEvents UIPictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents EditButton1 As System.Windows.Forms.Button
    Friend WithEvents EditTextBox10 As System.Windows.Forms.TextBox
    Friend WithEvents EditTextBox9 As System.Windows.Forms.TextBox
    Friend WithEvents EditTextBox8 As System.Windows.Forms.TextBox
    Friend WithEvents EditTextBox5 As System.Windows.Forms.TextBox
    Friend WithEvents EditTextBox4 As System.Windows.Forms.TextBox
    Friend WithEvents EditTextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents EditTextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents AboutLabel2 As System.Windows.Forms.Label
    Friend WithEvents EditLabel1 As System.Windows.Forms.Label
    Friend WithEvents EditLabel10 As System.Windows.Forms.Label
    Friend WithEvents EditLabel9 As System.Windows.Forms.Label
    Friend WithEvents EditLabel8 As System.Windows.Forms.Label
    Friend WithEvents EditLabel7 As System.Windows.Forms.Label
    Friend WithEvents EditLabel6 As System.Windows.Forms.Label
    Friend WithEvents EditLabel5 As System.Windows.Forms.Label
    Friend WithEvents EditLabel4 As System.Windows.Forms.Label
    Friend WithEvents EditLabel3 As System.Windows.Forms.Label
    Friend WithEvents EditLabel2 As System.Windows.Forms.Label
    Friend WithEvents EditTextBox3 As System.Windows.Forms.ComboBox
    Friend WithEvents EditTextBox7 As System.Windows.Forms.DateTimePicker
    Friend WithEvents EditTextBox6 As System.Windows.Forms.DateTimePicker
    Friend WithEvents EditingFields As System.Windows.Forms.GroupBox
    Friend WithEvents EditButton2 As System.Windows.Forms.Button
    Friend WithEvents EditButton3 As System.Windows.Forms.Button
    Friend WithEvents AboutPictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents AboutLabel1 As System.Windows.Forms.Label
    Friend WithEvents AboutGroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents AboutGroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents AboutLinkLabel1 As System.Windows.Forms.LinkLabel
    Friend WithEvents AboutLabel5 As System.Windows.Forms.Label
    Friend WithEvents AboutLabel4 As System.Windows.Forms.Label
    Friend WithEvents AboutLabel3 As System.Windows.Forms.Label
    Friend WithEvents AboutLinkLabel2 As System.Windows.Forms.LinkLabel
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents ToolStripStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents ToolStripDropDownButton1 As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents ShowLastModifiedToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Timer3 As System.Windows.Forms.Timer
    Friend WithEvents UtilitiesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripStatusLabel4 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel3 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel2 As System.Windows.Forms.ToolStripStatusLabel
    ''' <summary>
    ''' ColorListBox is declared without a namespace qualifier, so it is resolved through this
    ''' namespace or the imports above.
    ''' </summary>
    Friend WithEvents ColorListBox1 As ColorListBox
    Friend WithEvents PrintQRToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
#End Region

End Class
