' Exposes the main ribbon form's state as shared properties, so any other code can read or change
' it without holding a reference to the form. Each accessor goes through My.Forms.RibbonMenu, the
' default instance, so every value lives on that one object. Reading any of these properties
' creates that instance if it does not exist yet. A RibbonMenu made separately with New keeps its
' own fields, and these properties never touch them. The instance fields hold project flags, an
' XML root object, a list of forms, and one child form built for each feature, and the properties
' also pass through path and connection strings.
Option Explicit On
Option Strict On

Imports System.Drawing.Printing
Imports System.Web.Services.Protocols
Imports ADODB

Imports MELRERIA.Utilities.XML

Partial Public Class RibbonMenu
    Inherits nordeRen.FormBase

    ''' <summary>
    ''' Starts False while mPrjSaved starts True, so at launch no project is open and there is
    ''' nothing unsaved.
    ''' </summary>
    Private mPrjOpened As Boolean = False
    Private mPrjSaved As Boolean = True
    Private mURM As New UtilityRibbonMenu
    Private mStateChange As Boolean = False
    Private mdscobj As New RootXML
    ''' <summary>
    ''' Handed out by the Forms property as the same live ArrayList, so items any caller adds are
    ''' seen by every other caller until the setter replaces the list.
    ''' </summary>
    Private mForms As New ArrayList

    ''' <summary>
    ''' Dim at class level makes these private instance fields, like the ones above.
    ''' </summary>
    Dim itemFold As New ArrayList
    Dim Rec As New ArrayList

    'type form on form
    Private mFormMainSetup As New MainSetup
    ''' <summary>
    ''' Each child form below is constructed when RibbonMenu itself is constructed, before
    ''' InitializeComponent runs. Each one exists for the life of the ribbon form even if it is
    ''' never shown.
    ''' </summary>
    Private mFormGrammar As New Grammar
    Private mFormNetwork As New Network
    Private mFormLanguage As New Language
    Private mFormLanguageUser As New LanguageUser
    Private mFormLanguageVoip As New LanguageVoip
    Private mFormLanguageTrain As New LanguageTrain
    Private mFormRemapping As New Remapping
    Private mFormRegex As New Regx
    Private mFormLicence As New Licence
    Private mFormBNF As New BNF
    Private mFormServer As New Server
    Private mFormServerRDP As New ServerRDP
    Private mFormServerHTTP As New ServerHTTP
    Private mFormViewLog As New ViewLog
    Private mFormLogAcquire As New LogAcquire
    ''' <summary>
    ''' IPDevices is instantiated three times, here and in mFormIPDevMes and mFormIPDevStoSouSam, so
    ''' each context gets its own form object with its own state.
    ''' </summary>
    Private mFormIPDevLogAcq As New IPDevices
    Private mFormManage As New Manage
    Private mFormListener As New Listener
    Private mFormMessenger As New Messenger
    Private mFormStoreSoundSamples As New StoreSoundSamples
    Private mFormIPDevMes As New IPDevices
    Private mFormIPDevStoSouSam As New IPDevices

    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Shared, but backed by the default instance's field, so setting it from anywhere changes the
    ''' one value the ribbon form sees.
    ''' </summary>
    Public Shared Property PrjOpened() As Boolean
        Get
            Return My.Forms.RibbonMenu.mPrjOpened
        End Get
        Set(ByVal value As Boolean)
            My.Forms.RibbonMenu.mPrjOpened = value
        End Set
    End Property

    Public Shared Property PrjSaved() As Boolean
        Get
            Return My.Forms.RibbonMenu.mPrjSaved
        End Get
        Set(ByVal value As Boolean)
            My.Forms.RibbonMenu.mPrjSaved = value
        End Set
    End Property

    Public Shared Property StateChange() As Boolean
        Get
            Return My.Forms.RibbonMenu.mStateChange
        End Get
        Set(ByVal value As Boolean)
            My.Forms.RibbonMenu.mStateChange = value
        End Set
    End Property

    ''' <summary>
    ''' The setter swaps the whole RootXML object, and code that kept a reference to the old object
    ''' keeps seeing the old one.
    ''' </summary>
    Public Shared Property dscobj() As RootXML
        Get
            Return My.Forms.RibbonMenu.mdscobj
        End Get
        Set(ByVal value As RootXML)
            My.Forms.RibbonMenu.mdscobj = value
        End Set
    End Property

    Public Shared Property Forms() As ArrayList
        Get
            Return My.Forms.RibbonMenu.mForms
        End Get
        Set(ByVal value As ArrayList)
            My.Forms.RibbonMenu.mForms = value
        End Set
    End Property

    ''' <summary>
    ''' There is no setter, so callers can use this child form but cannot replace the instance
    ''' created at construction.
    ''' </summary>
    Public Shared ReadOnly Property FormMainSetup() As MainSetup
        Get
            Return My.Forms.RibbonMenu.mFormMainSetup
        End Get
    End Property

    Public Shared ReadOnly Property FormRemapping() As Remapping
        Get
            Return My.Forms.RibbonMenu.mFormRemapping
        End Get
    End Property

    Public Shared ReadOnly Property FormRegex() As Regx
        Get
            Return My.Forms.RibbonMenu.mFormRegex
        End Get
    End Property

    Public Shared ReadOnly Property FormLicence() As Licence
        Get
            Return My.Forms.RibbonMenu.mFormLicence
        End Get
    End Property

    Public Shared ReadOnly Property FormIPDevMes() As IPDevices
        Get
            Return My.Forms.RibbonMenu.mFormIPDevMes
        End Get
    End Property

    Public Shared ReadOnly Property FormViewLog() As ViewLog
        Get
            Return My.Forms.RibbonMenu.mFormViewLog
        End Get
    End Property

    Public Shared ReadOnly Property FormIPDevLogAcq() As IPDevices
        Get
            Return My.Forms.RibbonMenu.mFormIPDevLogAcq
        End Get
    End Property

    Public Shared ReadOnly Property FormIPDevStoSouSam() As IPDevices
        Get
            Return My.Forms.RibbonMenu.mFormIPDevStoSouSam
        End Get
    End Property

    Public Shared ReadOnly Property URM() As UtilityRibbonMenu
        Get
            Return My.Forms.RibbonMenu.mURM
        End Get
    End Property

    ''' <summary>
    ''' Get and set go straight to the default instance's field, the same pattern used by the path
    ''' and connection properties below.
    ''' </summary>
    Public Shared Property FilePrompt() As String
        Get
            Return My.Forms.RibbonMenu.mFilePrompt
        End Get
        Set(ByVal value As String)
            My.Forms.RibbonMenu.mFilePrompt = value
        End Set
    End Property

    Public Shared Property PathNordeRen() As String
        Get
            Return My.Forms.RibbonMenu.mPathNordeRen
        End Get
        Set(ByVal value As String)
            My.Forms.RibbonMenu.mPathNordeRen = value
        End Set
    End Property

    Public Shared Property PathVoCEip() As String
        Get
            Return My.Forms.RibbonMenu.mPathVoCEip
        End Get
        Set(ByVal value As String)
            My.Forms.RibbonMenu.mPathVoCEip = value
        End Set
    End Property

    Public Shared Property PathVoCEdb() As String
        Get
            Return My.Forms.RibbonMenu.mPathVoCEdb
        End Get
        Set(ByVal value As String)
            My.Forms.RibbonMenu.mPathVoCEdb = value
        End Set
    End Property

    Public Shared Property PathXML() As String
        Get
            Return My.Forms.RibbonMenu.mPathXML
        End Get
        Set(ByVal value As String)
            My.Forms.RibbonMenu.mPathXML = value
        End Set
    End Property

    ''' <summary>
    ''' These accessors only store and return the string and do no checking of the value.
    ''' </summary>
    Public Shared Property ConnNordeRen() As String
        Get
            Return My.Forms.RibbonMenu.mConnNordeRen
        End Get
        Set(ByVal value As String)
            My.Forms.RibbonMenu.mConnNordeRen = value
        End Set
    End Property

    Public Shared Property ConnVoCEip() As String
        Get
            Return My.Forms.RibbonMenu.mConnVoCEip
        End Get
        Set(ByVal value As String)
            My.Forms.RibbonMenu.mConnVoCEip = value
        End Set
    End Property

    Public Shared Property ConnVoCEdb() As String
        Get
            Return My.Forms.RibbonMenu.mConnVoCEdb
        End Get
        Set(ByVal value As String)
            My.Forms.RibbonMenu.mConnVoCEdb = value
        End Set
    End Property

End Class
