Imports System.IO
Imports System
Imports System.Xml.Serialization


''' <summary>
''' All values live in the registry section "position", under a name built from the assembly name
''' and major version and passed through SymmCrypto.e with chi. A new major version therefore starts
''' with no stored values.
''' </summary>
Module t

    Public chd As String = "16SWo" 'criptare register
    Public chi As String = "SWo16" 'Pt crypt values in settings file
    Public c As String = "" 'daca teneti CustomKey=True atunci completati aici cheia voastra
    Public hs As String = ""
    Public SymmCrypto As New SymmCrypto(BatchPrintSW.SymmCrypto.SymmProvEnum.DES)
    Public lZileramase As Long

    ''' <summary>
    ''' Returns True only when the stored key "01", after SymmCrypto.d with chd, equals hs and is
    ''' not empty. A missing key never matches.
    ''' </summary>
    Function ein() As Boolean

        Dim sKeyInfo As String
        Dim fp As fp

        sKeyInfo = GetSetting(SymmCrypto.e(My.Application.Info.AssemblyName & My.Application.Info.Version.Major.ToString, chi), "position", "01", "")
        'Read from registry
        sKeyInfo = SymmCrypto.d(sKeyInfo, chd)

        fp = New fp
        'setam care pamarametri intra in generarea produsului
        'sugerez ca unul sa fie de Hardware
        fp.UseCpuID = True
        fp.UseBiosID = True
        fp.UseDiskID = False
        fp.UseBaseID = False
        fp.UseVideoID = False
        fp.UseMacID = False
        fp.ReturnLength = 16

        'get the code
        If c <> "" Then
            hs = SymmCrypto.d(c, chi)
        Else
            hs = fp.Value()
        End If

        If sKeyInfo = hs And sKeyInfo <> "" Then
            Return True
        Else
            Return False
        End If

    End Function

    Private Sub Get_IPAddress()

        Dim ipAddresses() As System.Net.IPAddress
        Dim strHostName As String

        strHostName = System.Net.Dns.GetHostName()
        ipAddresses = System.Net.Dns.GetHostEntry(strHostName).AddressList

        For i As Integer = 0 To ipAddresses.Length - 1

            Base.clsLogToFile.WriteToErrorLog(Base.clsLogToFile.Title.System, "IPAddress " & i.ToString & ": " & ipAddresses(i).ToString, "")

        Next

    End Sub

    Function preatirziu() As Long

        Dim sPrimaInstalare As String
        Dim dPrimaInstalare As Date
        Dim dZiuaCurenta As DateTime

        sPrimaInstalare = GetSetting(SymmCrypto.e(My.Application.Info.AssemblyName & My.Application.Info.Version.Major.ToString, chi), "position", "02", "") 'inregistrarea in registru

        ' The first run stores today under "02" as yyyy-MM-dd. Later runs parse the first 10
        ' characters back in the same format, and an unparsable value ends the program after
        ' reporting.
        If sPrimaInstalare = "" Then

            dPrimaInstalare = CDate(DateTime.Now.Date)

            SaveSetting(SymmCrypto.e(My.Application.Info.AssemblyName & My.Application.Info.Version.Major.ToString, chi), "position", "02", dPrimaInstalare.ToString("yyyy-MM-dd")) ' scriem data instalarii
          Else
            'create a DateTime instance using the ParseExact method.
            Try
            dPrimaInstalare = DateTime.ParseExact(Mid(sPrimaInstalare, 1, 10), "yyyy-MM-dd", Nothing)
            Catch ex As Exception
                Base.clsError.FormatErrorText(ex, "")
                End
            End Try


        End If
        'aici verific daca au mai ramas zile din plaja de 30 de zile
        dZiuaCurenta = DateTime.Now.Date
        ' Installed 12 days ago gives 30 - 12 = 18. After 35 days the result is -5, which is
        ' clamped to 0.
        lZileramase = 30 - DateDiff(DateInterval.Day, dPrimaInstalare, dZiuaCurenta) ' datediff intoarce un long

        If lZileramase < 0 Then lZileramase = 0

        Return lZileramase

    End Function
    ''' <summary>
    ''' Reads counter "L" with default "0". A non-numeric value makes CInt throw.
    ''' </summary>
    Function CiteClickuri() As Integer

        Dim nrClickuri As Integer

        'undeva pe la voi verificati daca a metts cheia, daca nu luati nrClickuri si il incrementati cu unu
        nrClickuri = CInt(GetSetting(SymmCrypto.e(My.Application.Info.AssemblyName & My.Application.Info.Version.Major.ToString, chi), "position", "L", "0"))
        CiteClickuri = nrClickuri
    End Function
    ''' <summary>
    ''' Returns the stored date, or "" before the first run.
    ''' </summary>
    Function Cind() As String
        Cind = Mid(GetSetting(SymmCrypto.e(My.Application.Info.AssemblyName & My.Application.Info.Version.Major.ToString, chi), "position", "02", ""), 1, 10)
    End Function
    ''' <summary>
    ''' A missing counter counts from 0, so the first call stores 1.
    ''' </summary>
    Sub InregClickuri()
        Dim nrClickuri As Integer

        'll undeva pe la voi verificati daca a metts cheia, daca nu luati nrClickuri si il incrementati cu unu
        'aici il luati din inregistrari (la mine e tot din filemrara)
        nrClickuri = CInt(GetSetting(SymmCrypto.e(My.Application.Info.AssemblyName & My.Application.Info.Version.Major.ToString, chi), "position", "L", "0"))

        SaveSetting(SymmCrypto.e(My.Application.Info.AssemblyName & My.Application.Info.Version.Major.ToString, chi), "position", "L", (nrClickuri + 1).ToString)

    End Sub

    ''' <summary>
    ''' Acts only while flag "03" is empty, and relies on lZileramase already set by preatirziu.
    ''' With 10 or more days left it writes nothing.
    ''' </summary>
    Sub ex()

        Dim sRunOut As String 'Date as string
        Dim dRunOut As Date 'Date as strongly typed
        Dim sNagFlag As String 'Restart flag to 1 

        '-- Determine if Trial Limit has been exceeded
        'The sNagFlag is an inherent part as well. If not 1 then you will, but
        'if it is 1 then you prevent normal operation. This checks whether they
        'ran out during the restart cycle so that we can still disable things
        'accordingly. Even if they go into the VM, we take away their exact days, 
        'not add more days and thus disable completely.

        sNagFlag = GetSetting(SymmCrypto.e(My.Application.Info.AssemblyName & My.Application.Info.Version.Major.ToString, chi), "position", "03", "")
        If sNagFlag = "" Then
            'Error: check date, disable feature, assume previous install (new install for next version ? )
            sRunOut = GetSetting(SymmCrypto.e(My.Application.Info.AssemblyName & My.Application.Info.Version.Major.ToString, chi), "position", "02", "")

            If sRunOut = "" Then
                'Error!! ..Assume new install ...
                dRunOut = Today


                SaveSetting(SymmCrypto.e(My.Application.Info.AssemblyName & My.Application.Info.Version.Major.ToString, chi), "position", "02", dRunOut.ToString("yyyy-MM-dd"))

            ElseIf lZileramase <= 0 Then 'check the number of diff days
                'Error ! Assume install error or effort to crack . Do not enable the trial period. Get date from 
                'the moment registry key is created:
                dRunOut = Today.AddDays(-20)
                SaveSetting(SymmCrypto.e(My.Application.Info.AssemblyName & My.Application.Info.Version.Major.ToString, chi), "position", "03", "1")
                SaveSetting(SymmCrypto.e(My.Application.Info.AssemblyName & My.Application.Info.Version.Major.ToString, chi), "position", "02", dRunOut.ToString("yyyy-MM-dd"))

            ElseIf lZileramase < 10 Then 'add another period of 10 days
                'Restart, could be good
                dRunOut = CDate(sRunOut).AddDays(10)
                SaveSetting(SymmCrypto.e(My.Application.Info.AssemblyName & My.Application.Info.Version.Major.ToString, chi), "position", "03", "1")
                SaveSetting(SymmCrypto.e(My.Application.Info.AssemblyName & My.Application.Info.Version.Major.ToString, chi), "position", "02", dRunOut.ToString("yyyy-MM-dd"))

            End If
        End If

        End Sub
End Module
