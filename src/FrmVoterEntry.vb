' Declares the voter-entry form's controls and the state it keeps: a data folder, a database
' connection, keyboard-layout imports and two Latin-to-Odia lookup tables. When an instance is
' created, field initializers run in declaration order before the constructor calls
' InitializeComponent. So LastWork.txt is read and the database path is built before any control
' exists. The connection object is only constructed here, not opened.
Imports System.Data.OleDb
Imports System.IO

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class FrmVoterEntry
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes the base Dispose run even if disposing the components throws.
        ' The components are only touched when disposing is True, meaning an explicit Dispose call
        ' rather than finalization.
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents Dgv1 As DataGridView
    Friend WithEvents BtnEDelete As Button
    Friend WithEvents BtnEEdit As Button
    Friend WithEvents BtnEAdd As Button
    Friend WithEvents BtnInsertAfter As Button
    Friend WithEvents ChkNonVoter As CheckBox
    Friend WithEvents BtnRun As Button
    Friend WithEvents BtnPrint As Button
    Friend WithEvents BtnImport As Button
    Friend WithEvents BtnSAddition As Button
    Friend WithEvents CmbStatus As ComboBox
    Friend WithEvents Label13 As Label
    Friend WithEvents TxtAcPartNo As TextBox
    Friend WithEvents Label12 As Label
    Friend WithEvents TxtAge As TextBox
    Friend WithEvents Label11 As Label
    Friend WithEvents Label10 As Label
    Friend WithEvents CmbSex As ComboBox
    Friend WithEvents TxtrSurname As TextBox
    Friend WithEvents TxtrName As TextBox
    Friend WithEvents Label9 As Label
    Friend WithEvents Label8 As Label
    Friend WithEvents CmbrType As ComboBox
    Friend WithEvents TxtHousNo As TextBox
    Friend WithEvents TxtSlNo As TextBox
    Friend WithEvents TxtsurName As TextBox
    Friend WithEvents TxtNm As TextBox
    Friend WithEvents Label7 As Label
    Friend WithEvents Label6 As Label
    Friend WithEvents TxtAcNo As TextBox
    Friend WithEvents Label5 As Label
    Friend WithEvents Label4 As Label
    Friend WithEvents TxtBoothNo As TextBox
    Friend WithEvents TxtBoothName As TextBox
    Friend WithEvents Label3 As Label
    Friend WithEvents TxtWardNo As TextBox
    Friend WithEvents TxtWardName As TextBox
    Friend WithEvents BtnDelete As Button
    Friend WithEvents BtnEdit As Button
    Friend WithEvents BtnNew As Button
    Friend WithEvents Label2 As Label
    Friend WithEvents Label1 As Label
    Friend WithEvents TxtPanchayat As TextBox
    Friend WithEvents CmbAreaName As ComboBox
    Friend WithEvents LblCmbIndex As Label
    Friend WithEvents LblAreaID As Label
    Friend WithEvents LblMode As Label
    Friend WithEvents TxtEpicNo As TextBox
    Friend WithEvents Label14 As Label
    Friend WithEvents LblAC_no As Label
    Friend WithEvents CmbCategory As ComboBox
    Friend WithEvents LblBatchDeleteStartNo As Label
    Friend WithEvents LblBatchDeleteEndNo As Label
    Friend WithEvents btnUP As Button
    Friend WithEvents btnDown As Button

    Private ReadOnly dtfinal As New DataTable
    Dim batchdlt1stno As Integer
    Dim batchdelete2ndno As Integer
    Dim batchAge1stno As Integer
    Dim batchAge2ndno As Integer
    Dim dr As DataRow
    Dim Count_TextBox As New ArrayList()
    Private ReadOnly filepath As String = System.IO.Path.Combine(Application.StartupPath, "LastWork.txt")
    ''' <summary>
    ''' This is read once for each form instance, during construction. If LastWork.txt is missing,
    ''' the exception escapes the constructor and the form cannot be created.
    ''' </summary>
    Private ReadOnly line() As String = File.ReadAllLines(filepath)
    ''' <summary>
    ''' The first three lines of LastWork.txt become nested folder names under StartupPath\Election.
    ''' For example, lines A, B and C give StartupPath\Election\A\B\C. A file with fewer than three
    ''' lines throws IndexOutOfRangeException here.
    ''' </summary>
    Private ReadOnly dataPath As String = (System.IO.Path.Combine(Application.StartupPath, "Election", line(0), line(1), line(2)))

    ''' <summary>
    ''' This relies on dataPath already being set, which holds because dataPath is declared above
    ''' it. Data Source is voterlist_.accdb inside that folder, and the ACE OLEDB 12.0 provider must
    ''' be installed for the connection to open.
    ''' </summary>
    Private ReadOnly conn As OleDbConnection = New OleDbConnection(String.Format("Provider=Microsoft.ACE.OLEDB.12.0;Data Source={0}\voterlist_.accdb;Persist Security Info=False;", dataPath))
    ''' <summary>
    ''' This is a user32 import that loads the keyboard layout named by an identifier string and
    ''' returns a layout handle, which ActivateKeyboardLayout below accepts.
    ''' </summary>
    Private Declare Function LoadKeyboardLayout Lib "user32.dll" (ByVal pwszKLID As String, ByVal Flags As UInt32) As IntPtr

    Private Declare Function ActivateKeyboardLayout Lib "user32.dll" (ByVal hkl As IntPtr, ByVal Flags As UInt32) As IntPtr
    Dim areaid As Integer
    Private previousAreaName As String = String.Empty

    ''' <summary>
    ''' These fields are Shared, so one ids list, one lock object and one last-loaded area id serve
    ''' every instance of the form. Because LockObject is ReadOnly, all threads that lock on it use
    ''' the same object.
    ''' </summary>
    Protected Shared ids As List(Of Integer) = New List(Of Integer)()
    Private Shared ReadOnly LockObject As New Object()
    Public Shared lastLoadedAreaId As String = ""
    Private currentAreaID As String = ""

    '====================================================================================

    Private phoneticMap As New Dictionary(Of String, String) From {
        {"ksha", "କ୍ଷ"}, {"tra", "ତ୍ର"}, {"jnya", "ଜ୍ଞ"},
        {"aa", "ଆ"}, {"a", "ଅ"},
        {"ii", "ଈ"}, {"i", "ଇ"},
        {"uu", "ଊ"}, {"u", "ଉ"},
        {"ai", "ଐ"}, {"e", "ଏ"},
        {"au", "ଔ"}, {"o", "ଓ"},
        {"kha", "ଖ"}, {"ka", "କ"},
        {"gha", "ଘ"}, {"ga", "ଗ"},
        {"chha", "ଛ"}, {"cha", "ଚ"},
        {"jha", "ଝ"}, {"ja", "ଜ"},
        {"tha", "ଠ"}, {"ta", "ଟ"},
        {"dha", "ଢ"}, {"da", "ଡ"},
        {"na", "ନ"},
        {"pha", "ଫ"}, {"pa", "ପ"},
        {"bha", "ଭ"}, {"ba", "ବ"},
        {"ma", "ମ"}, {"ya", "ୟ"}, {"ra", "ର"},
        {"la", "ଲ"}, {"sa", "ସ"}, {"ha", "ହ"}
        }

    ''' <summary>
    ''' The keys match phoneticMap's vowel spellings except "a", which has no entry here. The values
    ''' are dependent vowel signs, which attach to a preceding consonant instead of standing alone
    ''' like the full vowels in phoneticMap.
    ''' </summary>
    Private matraMap As New Dictionary(Of String, String) From {
        {"aa", "ା"}, {"i", "ି"}, {"ii", "ୀ"},
        {"u", "ୁ"}, {"uu", "ୂ"},
        {"e", "େ"}, {"ai", "ୈ"},
        {"o", "ୋ"}, {"au", "ୌ"}
        }

    '=========================================================

    Private isHandlingTextChanged As Boolean = False

    ''' <summary>
    ''' By the time InitializeComponent creates the controls, every field initializer above,
    ''' including the file read and the connection setup, has already run.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub
End Class
