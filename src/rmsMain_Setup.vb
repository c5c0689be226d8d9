' Holds setup helpers and an installer. The setup wizard part selects a folder path in its tree
' view, strips folders from file names and classifies drives. Installer1 carries the configuration
' file across an uninstall and a later install. On uninstall it parks Config.xml as rms_config.xml
' in the Windows system folder. On install it moves that file back into the folder named by the
' RCMS Location registry value and restores Config.xml from it.
Option Strict Off
Option Explicit On

Imports rmsInterface
Imports rmsDataAccess
Imports rmsDefinitions
Imports System.IO
Imports System.ComponentModel
Imports System.Configuration.Install
Imports Microsoft.Win32
Imports System.Runtime.InteropServices

Partial Public Class SetupWizard
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Node keys are lowercase paths: drive roots keep a trailing backslash (c:\), and deeper
    ''' folders have none (c:\data\shop).
    ''' </summary>
    Private Function SelectPathInTree(ByVal path As String) As Boolean
        Dim intPart As Int32
        Dim oNode, oRootNode As Infragistics.Win.UltraWinTree.UltraTreeNode
        ' A direct hit means the node is already in the tree, so no loading is needed.
        oNode = Me.UltraTree1.GetNodeByKey(path.ToLower)

        If Not oNode Is Nothing Then
            oNode.Selected = True
            oNode.BringIntoView()
            Return True
        End If

        ' For example, C:\Data\Shop splits into C:, Data and Shop; the limit of 100 leaves any
        ' further levels joined in the last part.
        Dim arrPath() As String = path.Split(New Char() {CChar("\")}, 100)

        oRootNode = Me.UltraTree1.GetNodeByKey(arrPath(0).ToLower & "\")
        If oRootNode Is Nothing Then Return False
        Dim strPath As String = arrPath(0)

        For intPart = 1 To arrPath.Length - 1
            ' Loads the current node's children before looking up the next level by its
            ' accumulated key, first c:\data and then c:\data\shop; a missing level ends the
            ' search with False.
            LoadTreeNodes(oRootNode, True, False)
            strPath &= "\" & arrPath(intPart)
            oRootNode = Me.UltraTree1.GetNodeByKey(strPath.ToLower)
            If oRootNode Is Nothing Then Return False
        Next

        oNode = Me.UltraTree1.GetNodeByKey(path.ToLower)

        If Not oNode Is Nothing Then
            oNode.Selected = True
            oNode.BringIntoView()
            Return True
        End If

        Return False

    End Function
    ''' <summary>
    ''' Returns the text after the last backslash: C:\Data\shop.mdb gives shop.mdb, a name with no
    ''' backslash comes back unchanged, and a trailing backslash gives an empty string.
    ''' </summary>
    Public Shared Function RemovePath(ByVal fullyQualifedName As String) As String
        Dim pos As Integer = fullyQualifedName.LastIndexOf("\")
        If pos = -1 Then Return fullyQualifedName
        Return fullyQualifedName.Substring(pos + 1)
    End Function
    Friend Shared Function GetDriveTypeApi(ByVal path As String) As Integer
        ' KERNEL32's GetDriveType can't be called here; DriveInfo gives the same DRIVE_* numbers.
        Try
            ' DriveInfo uses the root of the path, so C:\Data is classified by drive C; a null
            ' path raises ArgumentNullException, a kind of ArgumentException, and also falls back.
            Return CInt(New DriveInfo(path).DriveType)
        Catch ex As ArgumentException
            Return DRIVE_NO_ROOT_DIR
        End Try
    End Function
End Class

''' <summary>
''' RunInstaller(True) lets installer tools find this class and call its Install and Uninstall
''' overrides.
''' </summary>
<RunInstaller(True)> Public Class Installer1
    Inherits System.Configuration.Install.Installer

    Public Sub New()
        MyBase.New()

        'This call is required by the Component Designer.
        InitializeComponent()

    End Sub

    'Installer1 overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Component Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Component Designer
    'It can be modified using the Component Designer.  Do not modify it
    'using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        components = New System.ComponentModel.Container
    End Sub

    Private Sub RestoreConfigFile()

        Dim blnUseCurrentUser As Boolean = False
        Dim objRegKey As RegistryKey
        Dim ex As Exception

        Dim strFolder As String

        Try
            ' A missing HKLM key leaves objRegKey as Nothing, so GetValue throws, and the catch
            ' switches to the same key under HKCU.
            objRegKey = Registry.LocalMachine.OpenSubKey("Software\RCMS", True)
            strFolder = CStr(objRegKey.GetValue("Location"))
            strFolder &= "\"
        Catch ex
            blnUseCurrentUser = True
        End Try

        Try

            If blnUseCurrentUser = True Then
                objRegKey = Registry.CurrentUser.OpenSubKey("Software\RCMS", True)
                strFolder = CStr(objRegKey.GetValue("Location"))
                strFolder &= "\"
            End If

            Dim strSystemFolder As String
            strSystemFolder = Environment.GetFolderPath(Environment.SpecialFolder.System)
            strSystemFolder &= "\"

            ' Acts only when a parked rms_config.xml sits in the system folder: the move takes it
            ' out of there, Config.xml is overwritten from it, and any error is swallowed by the
            ' empty Catch.
            If File.Exists((strSystemFolder & "rms_config.xml")) Then
                File.Move(strSystemFolder & "rms_config.xml", strFolder & "rms_config.xml")
                File.Copy(strFolder & "rms_config.xml", strFolder & "Config.xml", True)
            End If

        Catch ex
        End Try

    End Sub
    ''' <summary>
    ''' Does the reverse of RestoreConfigFile: copies Config.xml to rms_config.xml and moves that
    ''' file into the Windows system folder.
    ''' </summary>
    Private Sub KeepConfigFile()

        Dim blnUseCurrentUser As Boolean = False
        Dim objRegKey As RegistryKey
        Dim ex As Exception
        Dim strFolder As String

        Try
            objRegKey = Registry.LocalMachine.OpenSubKey("Software\RCMS", True)
            strFolder = CStr(objRegKey.GetValue("Location"))
            strFolder &= "\"

        Catch ex
            blnUseCurrentUser = True
        End Try

        Try
            If blnUseCurrentUser = True Then
                objRegKey = Registry.CurrentUser.OpenSubKey("Software\RCMS", True)
                strFolder = CStr(objRegKey.GetValue("Location"))
                strFolder &= "\"
            End If

            ' Config.xml itself stays in the install folder; only its rms_config.xml copy is
            ' moved, and failures are ignored by the empty Catch.
            If File.Exists((strFolder & "Config.xml")) Then
                File.Copy(strFolder & "Config.xml", strFolder & "rms_config.xml", True)

                Dim strSystemFolder As String
                strSystemFolder = Environment.GetFolderPath(Environment.SpecialFolder.System)
                strSystemFolder &= "\"

                File.Move(strFolder & "rms_config.xml", strSystemFolder & "rms_config.xml")
            End If

        Catch ex
        End Try

    End Sub

    Public Overrides Sub Install(ByVal stateSaver As IDictionary)
        ' The base install runs first, and then any config file parked by an earlier uninstall is
        ' brought back.
        MyBase.Install(stateSaver)

        RestoreConfigFile()

    End Sub

    Public Overrides Sub Uninstall(ByVal mySavedState As IDictionary)

        ' With no saved state, neither the config is parked nor the base uninstall run; otherwise
        ' the config is parked before the base uninstall runs.
        If Not mySavedState Is Nothing Then

            KeepConfigFile()

            MyBase.Uninstall(mySavedState)

        End If

    End Sub


End Class
