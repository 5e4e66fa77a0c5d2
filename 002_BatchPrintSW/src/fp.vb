''' <summary>
''' The machine code (fingerprint) of this PC, from the hardware parts chosen by the Use flags.
''' </summary>
Public Class fp
    Public UseCpuID As Boolean
    Public UseBiosID As Boolean
    Public UseDiskID As Boolean
    Public UseBaseID As Boolean
    Public UseVideoID As Boolean
    Public UseMacID As Boolean
    Public ReturnLength As Integer

    ''' <summary>
    ''' Joins the identifiers of the chosen parts and hashes them (MD5); returns the hash as
    ''' upper-case hex, ReturnLength characters long. The same PC with the same flags always gives
    ''' the same code.
    ''' </summary>
    Public Function Value() As String
        Dim sIDs As String = ""
        If UseCpuID Then sIDs &= "CPU>" & Identifier("Win32_Processor", "ProcessorId", "/proc/cpuinfo", "vendor_id,cpu family,model,model name,stepping")
        If UseBiosID Then sIDs &= "BIOS>" & Identifier("Win32_BIOS", "SerialNumber", "/sys/class/dmi/id/bios_version", "")
        If UseDiskID Then sIDs &= "DISK>" & Identifier("Win32_DiskDrive", "Signature", "/etc/machine-id", "")
        If UseBaseID Then sIDs &= "BASE>" & Identifier("Win32_BaseBoard", "SerialNumber", "/sys/class/dmi/id/board_name", "")
        If UseVideoID Then sIDs &= "VIDEO>" & Identifier("Win32_VideoController", "Name", "/sys/class/graphics/fb0/name", "")
        If UseMacID Then
            sIDs &= "MAC>"
            For Each oNic As System.Net.NetworkInformation.NetworkInterface In System.Net.NetworkInformation.NetworkInterface.GetAllNetworkInterfaces
                If oNic.NetworkInterfaceType <> System.Net.NetworkInformation.NetworkInterfaceType.Loopback Then
                    sIDs &= oNic.GetPhysicalAddress.ToString
                    Exit For
                End If
            Next
        End If

        Dim bHash() As Byte = System.Security.Cryptography.MD5.Create.ComputeHash(System.Text.Encoding.UTF8.GetBytes(sIDs))
        Return Left(BitConverter.ToString(bHash).Replace("-", ""), ReturnLength)
    End Function

    ''' <summary>
    ''' The first value of sProperty among the WMI sClass objects. Where WMI is missing (Mono), the
    ''' same part as Linux lists it in sFile: the lines of its first block whose name is in the
    ''' comma-separated sNames, or the whole file when sNames is "". A part not found gives "".
    ''' </summary>
    Private Function Identifier(ByVal sClass As String, ByVal sProperty As String, ByVal sFile As String, ByVal sNames As String) As String
        Dim sResult As String = ""
        Try
            For Each oObject As System.Management.ManagementObject In New System.Management.ManagementClass(sClass).GetInstances
                If oObject(sProperty) IsNot Nothing Then Return oObject(sProperty).ToString.Trim
            Next
        Catch ex As Exception
            If IO.File.Exists(sFile) Then
                For Each sLine As String In IO.File.ReadAllLines(sFile)
                    If sLine.Trim = "" Then Exit For
                    If sNames = "" OrElse Array.IndexOf(sNames.Split(","c), sLine.Split(":"c)(0).Trim) >= 0 Then sResult &= sLine.Trim
                Next
            End If
        End Try
        Return sResult
    End Function
End Class
