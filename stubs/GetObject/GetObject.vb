' Stand-in: Visual Basic's GetObject(, ProgId), which under Mono always throws. Compiled into the
' program for the Mono build only (see BatchPrintSW.vbproj), it reaches the running stand-in of a
' host program by ProgId: the class with that ProgId attribute, in a .dll or .exe of the program's
' folder, hands out its running session through its Shared GetRunningInstance().

Module VBGetObject

    Public Function GetObject(Optional ByVal PathName As String = Nothing, Optional ByVal [Class] As String = Nothing) As Object
        If [Class] Is Nothing OrElse [Class] = "" Then Return Microsoft.VisualBasic.Interaction.GetObject(PathName, [Class])
        For Each sFile As String In IO.Directory.GetFiles(AppDomain.CurrentDomain.BaseDirectory)
            Dim sExt As String = IO.Path.GetExtension(sFile).ToLower
            If sExt <> ".dll" AndAlso sExt <> ".exe" Then Continue For
            Dim oTypes() As Type
            Try
                oTypes = Reflection.Assembly.LoadFrom(sFile).GetTypes
            Catch
                Continue For
            End Try
            For Each oType As Type In oTypes
                Dim oProgId As Runtime.InteropServices.ProgIdAttribute = Attribute.GetCustomAttribute(oType, GetType(Runtime.InteropServices.ProgIdAttribute))
                If oProgId Is Nothing OrElse String.Compare(oProgId.Value, [Class], True) <> 0 Then Continue For
                Dim oRunning As Object = oType.GetMethod("GetRunningInstance").Invoke(Nothing, Nothing)
                If oRunning IsNot Nothing Then Return oRunning
            Next
        Next
        Throw New Exception("Cannot create ActiveX component.")
    End Function

End Module
