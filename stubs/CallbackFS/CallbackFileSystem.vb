' Stand-in for the Callback File System (CBFS) library: the .NET wrapper of a Windows kernel-mode
' file-system driver, which cannot be had here. It holds only what SylaVo sets and calls. Install
' records the driver in the registry key that a Windows driver service gets (Mono keeps the
' registry in its own files), where GetModuleStatus finds it on a later start. It mounts nothing:
' FatControl serves the drive.
Imports Microsoft.Win32

Public Enum CbFsStorageType
    stDisk = 0
End Enum

Public Class CallbackFileSystem

    Private Const ServiceKey As String = "SYSTEM\CurrentControlSet\Services\cbfs"

    Public Property CallAllOpenCloseCallbacks As Boolean
    Public Property OnCanFileBeDeleted As Object
    Public Property OnCloseEnumeration As Object
    Public Property OnCloseFile As Object
    Public Property OnCloseVolume As Object
    Public Property OnCreateFile As Object
    Public Property OnDeleteFile As Object
    Public Property OnEnumerateDirectory As Object
    Public Property OnEnumerateNamedStreams As Object
    Public Property OnGetFileInfo As Object
    Public Property OnGetFileSecurity As Object
    Public Property OnGetVolumeId As Object
    Public Property OnGetVolumeLabel As Object
    Public Property OnGetVolumeSize As Object
    Public Property OnIsDirectoryEmpty As Object
    Public Property OnMount As Object
    Public Property OnOpenFile As Object
    Public Property OnOpenVolume As Object
    Public Property OnReadFile As Object
    Public Property OnRenameOrMoveFile As Object
    Public Property OnSetAllocationSize As Object
    Public Property OnSetEndOfFile As Object
    Public Property OnSetFileAttributes As Object
    Public Property OnSetFileSecurity As Object
    Public Property OnSetVolumeLabel As Object
    Public Property OnUnmount As Object
    Public Property OnWriteFile As Object
    Public Property ProcessRestrictionsEnabled As Boolean
    Public Property SerializeCallbacks As Boolean
    Public Property StorageCharacteristics As Integer
    Public Property StorageType As CbFsStorageType
    Public Property Tag As Object
    Public Property ThreadPoolSize As UInteger
    Public Property UseSystemCache As Boolean

    ' Installs the driver modules (a bit mask) for a product from its driver package.
    Public Shared Sub Install(ByVal cabFileName As String, ByVal productName As String, ByVal modules As Integer, ByRef rebootNeeded As Boolean)
        If Not IO.File.Exists(cabFileName) Then
            Throw New IO.FileNotFoundException("Driver package not found", cabFileName)
        End If
        Using key As RegistryKey = Registry.LocalMachine.CreateSubKey(ServiceKey)
            key.SetValue(productName, CInt(key.GetValue(productName, 0)) Or modules)
        End Using
        rebootNeeded = False
    End Sub

    ' True when the driver module is installed for the product.
    Public Shared Function GetModuleStatus(ByVal productName As String, ByVal driverModule As Integer) As Boolean
        Using key As RegistryKey = Registry.LocalMachine.OpenSubKey(ServiceKey)
            Return key IsNot Nothing AndAlso (CInt(key.GetValue(productName, 0)) And driverModule) <> 0
        End Using
    End Function

End Class
