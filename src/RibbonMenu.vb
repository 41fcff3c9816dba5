Option Explicit On

Imports System.IO
Imports System.String
Imports System.Environment
Imports System.Drawing.Image
Imports System.Net.Sockets

''' <summary>Partial class for the form: main form of the vo-CE Tools software.</summary>
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class RibbonMenu
    Inherits FormBase

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The base Dispose sits in the Finally block so it still runs if disposing the components
        ' throws.
        Try
            ' When disposing is False the call comes from the finalizer, and managed objects such
            ' as the component container must not be touched then.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents RibbonItemGroup2 As System.Windows.Forms.RibbonItemGroup
    Friend WithEvents SearchTxt As System.Windows.Forms.RibbonTextBox
    Friend WithEvents UpDownBut As System.Windows.Forms.RibbonButton
    Friend WithEvents SearchBut As System.Windows.Forms.RibbonButton
    Friend WithEvents LSettingsBut As System.Windows.Forms.RibbonButton
    Friend WithEvents GoToLineTxt As System.Windows.Forms.RibbonTextBox
    ''' <summary>
    ''' VB names are case-insensitive, so inside this class "ribbon" means this field and not the
    ''' Ribbon type. Any use of the type here has to be written with its full namespace.
    ''' </summary>
    Friend WithEvents ribbon As System.Windows.Forms.Ribbon
    Friend WithEvents ManagerTab As System.Windows.Forms.RibbonTab
    Friend WithEvents InterfaceTab As System.Windows.Forms.RibbonTab
    Friend WithEvents LogTab As System.Windows.Forms.RibbonTab
    Friend WithEvents ISettingsBut As System.Windows.Forms.RibbonButton
    Friend WithEvents ProfileManagPanel As System.Windows.Forms.RibbonPanel
    Friend WithEvents ProManaBut As System.Windows.Forms.RibbonButton
    Friend WithEvents TServerPanel As System.Windows.Forms.RibbonPanel
    Friend WithEvents TServerBut As System.Windows.Forms.RibbonButton
    Friend WithEvents TStartBut As System.Windows.Forms.RibbonButton
    Friend WithEvents TStopBut As System.Windows.Forms.RibbonButton
    Friend WithEvents TSettingsBut As System.Windows.Forms.RibbonButton
    Friend WithEvents SupervisorTab As System.Windows.Forms.RibbonTab
    Friend WithEvents MessengerPanel As System.Windows.Forms.RibbonPanel
    Friend WithEvents MessengerBut As System.Windows.Forms.RibbonButton
    Friend WithEvents SaveToFilePanel As System.Windows.Forms.RibbonPanel
    Friend WithEvents LogAcquireBut As System.Windows.Forms.RibbonButton
    Friend WithEvents AudioSamplesPanel As System.Windows.Forms.RibbonPanel
    Friend WithEvents AudioSampBut As System.Windows.Forms.RibbonButton
    Friend WithEvents SaveBut As System.Windows.Forms.RibbonButton
    Friend WithEvents RibbonButton2 As System.Windows.Forms.RibbonButton
    Friend WithEvents CleanBut As System.Windows.Forms.RibbonButton
    Friend WithEvents RibbonItemGroup3 As System.Windows.Forms.RibbonItemGroup
    Friend WithEvents PlayBut As System.Windows.Forms.RibbonButton
    Friend WithEvents ReplyBut As System.Windows.Forms.RibbonButton

    'Boolean variables



    'True if a state change happened, false else
    'RootXML object
    'Collezione dei form aperti
    'Strings
    Private mFilePrompt As String
    Private mPathData As String 'Path della cartella DATA
    Private mPathNordeRen As String 'Path di salvataggio dei dati principali
    Private mPathVoCEip As String 'Path di salvataggio del VoCEIP.db
    Private mPathVoCEdb As String 'Path di salvataggio del NordeRen.db
    Private mPathXML As String 'Path delle variabili principali
    Private mPathNordeRenInstallations As String
    'Connection strings
    Private mConnNordeRen As String 'ADO.NET connection string to access NordeRen.db using Provider ="Microsoft.Jet.OLEDB.4.0" (please note that NordeRen.db has to be an Access DB - MDB) 
    Private mConnVoCEip As String 'ADO.NET connection string to access VoCEip.db using Provider ="Microsoft.Jet.OLEDB.4.0" (please note that NordeRen.db has to be an Access DB - MDB)
    Private mConnVoCEdb As String 'ADO.NET connection string to access NordeRen.db using Provider =" Microsoft.ACE.OLEDB.12.0" (please note that NordeRen.db has to be an Access DB - MDB)

    '--------------- ADD NEW FORM ----------------
    'ADD a private attribute corresponding to the form to be created, i.e.: Private mFormServer As Server
    ''--------------- END ADD NEW FORM ----------------


End Class
