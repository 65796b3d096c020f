' Supplies shared helpers for the license request tool: finding the executable's directory,
' loading native libraries from it, centering forms, and asking the Sentinel RMS core for a
' machine locking code. Initialize must run before LoadDLL, because LoadDLL puts
' ExecutableFilePath in front of the library name. LockingInfo keeps one RMS core object in module
' state and reuses it on every call. The library handles go into public fields so the caller can
' free them later.
Imports SentinelRMSCore

Module General


    Private Const LS_SUCCESS = &H0
    Private Const VLS_STANDALONE = "no-net"
    ''' <summary>
    ''' Selector bits for LockingInfo, combined with Or; for example UUID Or CPU_INFO Or ETHERNET
    ''' gives 8192 + 4096 + 16 = 12304.
    ''' </summary>
    Friend Const VLS_LOCK_ETHERNET As Integer = 16
    Friend Const VLS_LOCK_CPU_INFO As Integer = 4096
    Friend Const VLS_LOCK_UUID As Integer = 8192
    Friend Const VLS_LOCK_HOSTNAME As Integer = 8
    Friend Const VLS_LOCK_PORTABLE_SERV As Integer = 128

    Private Status As Integer
    Public ExecutableFilePath As String
    Public OS64Flag As Boolean
    Public hlSafeNetdll As Integer
    Public hlRMSdll As Integer

    ''' <summary>
    ''' Created on the first LockingInfo call and reused afterwards; declared as Object, so its
    ''' members are bound late.
    ''' </summary>
    Private Obj_RMSDKCore As Object

    Public Declare Sub GetNativeSystemInfo Lib "kernel32" (ByRef lpSystemInfo As SYSTEM_INFO)
    ''' <summary>
    ''' The ANSI entry point; the returned module handle is 0 when loading fails, and LoadDLL tests
    ''' for that.
    ''' </summary>
    Public Declare Function LoadLibrary Lib "kernel32" Alias "LoadLibraryA" (ByVal lpLibFileName As String) As Integer
    Public Declare Function FreeLibrary Lib "kernel32" (ByVal hLibModule As Integer) As Integer

    Public Structure SYSTEM_INFO
        Dim dwOemID As Integer
        Dim dwPageSize As Integer
        Dim lpMinimumApplicationAddress As Integer
        Dim lpMaximumApplicationAddress As Integer
        Dim dwActiveProcessorMask As Integer
        Dim dwNumberOfProcessors As Integer
        Dim dwProcessorType As Integer
        Dim dwAllocationGranularity As Integer
        Dim dwReserved As Integer
    End Structure

    Sub CenterForm(ByRef x As System.Windows.Forms.Form, _
    Optional ByVal KeepInvisible As Boolean = False)
        ' The form is hidden first, so the caller has to show it again; the working area leaves
        ' out the taskbar.
        x.Visible = False
        ' centers form x within the working area of the screen
        x.Left = (Screen.PrimaryScreen.WorkingArea.Width - x.Width) / 2
        x.Top = (Screen.PrimaryScreen.WorkingArea.Height - x.Height) / 2
    End Sub

    Public Function LockingInfo(ByVal selector As UInt32)

        Dim FieldLen As UInt32
        Dim Infostring As New Text.StringBuilder(50)
        Dim MachineID As New Structs.VLSmachineID
        ' Starts as an empty string, which callers test for when no code could be produced.
        Dim LockInfo As Object = ""

        If Obj_RMSDKCore Is Nothing Then
            Obj_RMSDKCore = New SentinelRMSCore.RMSDKCore
        End If
        Try
            If Obj_RMSDKCore.VLSinitialize = LS_SUCCESS Then
                MachineID.ip_addr = "10.0.0.160"
                Status = Obj_RMSDKCore.VLSinitMachineID(MachineID)
                ' Each status overwrites the one before, so only the lock-code conversion decides
                ' whether Infostring is returned.
                Status = Obj_RMSDKCore.VLSgetMachineID(selector, MachineID, FieldLen)
                Status = Obj_RMSDKCore.VLSmachineIDToLockCodeEx(MachineID, FieldLen, Infostring)
                If Status = LS_SUCCESS Then
                    LockInfo = Convert.ToString(Infostring)
                End If
            End If
        Catch e As RMSException.RMSLicenseCoreException
            ' Errors for the portable-server selector are not shown, because the caller reports a
            ' missing key through the empty result instead.
            If selector <> VLS_LOCK_PORTABLE_SERV Then
                MessageBox.Show(e.getErrorMessage(), "License Request Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End Try

        Return LockInfo

    End Function
    Public Function LoadDLL(ByVal DLL As String, ByRef hDLL As Integer, Optional ByVal bSilent As Boolean = False) As Boolean

        Dim sFilePath As String = ""

        LoadDLL = False

        ' Relies on Initialize having added the trailing backslash.
        sFilePath = ExecutableFilePath & DLL

        hDLL = LoadLibrary(sFilePath)
        If hDLL = 0 Then

            If Not bSilent Then
                MsgBox("File " & sFilePath & " Not Found!!", MsgBoxStyle.Critical)
            End If

        Else

            LoadDLL = True
        End If

    End Function
    Public Sub Initialize()
        Dim pathLastChar As String
        ExecutableFilePath = My.Application.Info.DirectoryPath
        ' The backslash is appended only when it is missing, so a path that already ends in one
        ' does not get a second.
        pathLastChar = Right(ExecutableFilePath, 1)

        If pathLastChar <> "\" Then
            ExecutableFilePath = ExecutableFilePath & "\"
        End If

    End Sub

End Module
