' Form1 is the main window's partial class and holds its Win32 interop declarations, its shared
' state and its tables of UI strings. The user32 imports let the form be dragged without a border
' and let it find another top-level window and bring it to the front. The fields hold the current
' and marked playlist arrays, the playlist, music and video paths, the player settings and an INI
' helper instance. Every text field is a String array with upper bound 2. Dispose releases the
' designer components first and then the base form.
Imports System
Imports Microsoft.VisualBasic
Imports System.Runtime.InteropServices
Imports System.ComponentModel
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    'Define API calls to be used to move borderless application
    <DllImport("user32.dll", CharSet:=CharSet.Auto, SetLastError:=True)> _
    Public Shared Function SendMessage(ByVal hWnd As IntPtr, ByVal Msg As Integer, ByVal wParam As Integer, ByVal lParam As Integer) As Integer
    End Function

    ''' <summary>
    ''' ReleaseCapture ends any mouse capture the form holds, so that a following SendMessage with
    ''' WM_NCLBUTTONDOWN can start the window's own move loop.
    ''' </summary>
    <DllImport("user32.dll", CharSet:=CharSet.Auto, SetLastError:=True)> _
    Public Shared Function ReleaseCapture() As Boolean
    End Function

    ''' <summary>
    ''' FindWindow returns IntPtr.Zero when no top-level window matches the given class and title,
    ''' and a Nothing argument matches any value.
    ''' </summary>
    Public Declare Auto Function FindWindow Lib "USER32.DLL" (ByVal lpClassName As String, _
                               ByVal lpWindowName As String) As IntPtr

    ''' <summary>
    ''' SetForegroundWindow expects a window handle, such as one returned by FindWindow, and returns
    ''' False if Windows refuses the focus change.
    ''' </summary>
    <DllImport("USER32.DLL", CharSet:=CharSet.Auto, SetLastError:=True)> _
    Public Shared Function SetForegroundWindow(ByVal hWnd As IntPtr) As Boolean
    End Function

    Public sINIFILE As String
    ''' <summary>
    ''' An upper bound of 0 gives one element, not an empty array, so CurrentPlaylist starts as a
    ''' single Nothing entry (MarkedPlaylist and myplaylists below do the same) until code resizes
    ''' or replaces it.
    ''' </summary>
    Dim CurrentPlaylist(0) As String
    Dim MarkedPlaylist(0) As String
    Public playlistPath As String
    Public MusicPath As String
    Dim VideoPath As String
    Dim markedpath As String
    Dim myplaylists(0) As String

    Const sVersion As String = "0.9.6"

    Dim autosafe As Boolean
    Dim lastdir As String
    Dim ctrlpressed As Boolean


    ''' <summary>
    ''' The INI helper is created together with the form, so it already exists before the
    ''' constructor runs InitializeComponent.
    ''' </summary>
    Dim iniHelper As New INIhelper

    Dim MusicDefaultPlayer As Boolean
    Dim VideoDefaultPlayer As Boolean
    Private MusicPlayer As String
    Private VideoPlayer As String
    Dim Filetype As String

    ''' <summary>
    ''' Sending WM_NCLBUTTONDOWN with wParam HT_CAPTION reports a left-button press on the title
    ''' bar. Windows then moves the window with the mouse, even though the form shows no caption.
    ''' </summary>
    Const WM_NCLBUTTONDOWN As Integer = &HA1
    Const HT_CAPTION As Integer = &H2

    Public language As Integer = 0

    ''' <summary>
    ''' Each String array declared with (2) has three slots, at indexes 0, 1 and 2. Reading index 3
    ''' or higher throws IndexOutOfRangeException.
    ''' </summary>
    Public sError(2) As String
    Public sChooseFiles(2) As String
    Public sMusic(2) As String
    Public sVideos(2) As String
    Public sFile(2) As String
    Public sDoesNotExist(2) As String
    Public sCouldNotLoadFile(2) As String
    Public sCouldNotCreatePlaylist(2) As String
    Public sCouldNotCreateWorkingDir(2) As String
    Public sCouldNotOpenFolder(2) As String
    Public sDelete(2) As String
    Public sCouldNotDeleteFile(2) As String
    Public sErrorWhileProcessing(2) As String
    Public sPlaylistnameIsEmpty(2) As String
    Public sPlaylist(2) As String
    Public sSaved(2) As String
    Public sPlaylistNotSaved(2) As String
    Public sDeletePlaylist(2) As String

    Public sIfYouWantToDonateToThisProject(2) As String
    Public sPleaseMailTo(2) As String
    Public sDonate(2) As String
    Public sBy(2) As String
    Public sIdeaBy(2) As String
    Public sProgramInformation(2) As String

    Public sCouldNotCreateDir(2) As String
    Public sXfilesCopiedTo(2) As String
    Public sSuccessfullyCopied(2) As String
    Public sNotAllSongsExported(2) As String
    Public sExportAllFilesFromPlaylist(2) As String
    Public sToAnotherPlace(2) As String
    Public sTheSelectedPlaylistIsEmpty(2) As String

    Public sPlayerNotFound(2) As String
    Public sFileNotFound(2) As String

    Public sEnglish(2) As String
    Public sGerman(2) As String
    Public sAustrian(2) As String

    Public sOperationJustForWPL(2) As String
    Public sChangeRootDirFrom(2) As String
    Public sTo(2) As String
    Public sRelocate(2) As String
    Public sRelocateTo(2) As String
    Public sRename(2) As String

    Public sMeText(2) As String


    'ListboxRechts
    Public sPlayMarked(2) As String
    Public sAddMusicFilesFolders(2) As String
    Public sMarkSeveralPlaylists(2) As String
    Public sOpenOutputDirectory(2) As String
    Public sPlayMarkedPlaylists(2) As String
    'Menüs
    Public sMenuFile(2) As String
    Public sMenuNew(2) As String
    Public sMenuSave(2) As String
    Public sMenuSaveAs(2) As String
    Public sMenuRemove(2) As String
    Public sMenuExtras(2) As String
    Public sMenuSettings(2) As String
    Public sMenuAbout(2) As String
    Public sMenuGetUpdate(2) As String
    Public sMenuDonate(2) As String
    Public sMenuPlaySingleFile(2) As String
    Public sMenuExportSongsTo(2) As String


    Public sDoubleClickAction(2) As String
    Public sTopMost(2) As String
    Public sNewPlaylist(2) As String
    Public sOutputTo(2) As String
    Public sOuterBG(2) As String
    Public sInnerBG(2) As String
    Public sInnerFG(2) As String

    Public sMusicPlayer(2) As String
    Public sVideoPlayer(2) As String
    Public sDefault(2) As String
    Public sRestoreSettings(2) As String
    Public sLanguage(2) As String

    Public sChooseMusicPlayer(2) As String
    Public sChooseVideoPlayer(2) As String

    Public sApplications(2) As String

    ''' <summary>
    ''' InitializeComponent creates the designer controls and must run before any code touches them.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' components stays Nothing when the designer added no components, so the check avoids
            ' a NullReferenceException.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' This call sits in Finally, so the base form is still disposed even if
            ' components.Dispose throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub
End Class
