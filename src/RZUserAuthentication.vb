Option Strict On

Imports System.Runtime.InteropServices
Imports System.Net
Imports RIHWSty.LicenseEntryForm

Public Class RZUserAuthentication

    Public Enum eUserAuthenticationResult
        Authorized = 1
        LicenseNotFound = 2
        LicenseExpired = 3
    End Enum

    Public Enum eUserAuthenticationInternalResultInfo
        AllOK = 1
        DownloadingWebLicenseInfoFailed = 2
    End Enum

    Public Class UserAuthenticationResult
        Friend mResult As eUserAuthenticationResult
        Friend mExpirationDate As Integer
        Friend mEdition As Integer
        Friend mNewerVersionIsAvailable As Boolean
        Friend mInternalResult As eUserAuthenticationInternalResultInfo

        Public Property Result() As eUserAuthenticationResult
            Get
                Return mResult
            End Get
            Set(ByVal Value As eUserAuthenticationResult)
                mResult = Value
            End Set
        End Property

        Public Property ExpirationDate() As Integer
            Get
                Return mExpirationDate
            End Get
            Set(ByVal Value As Integer)
                'this property does nothing
            End Set
        End Property

        Public Property Edition() As Integer
            Get
                Return mEdition
            End Get
            Set(ByVal Value As Integer)
                'this property does nothing
            End Set
        End Property

        Public Property NewerVersionIsAvailable() As Boolean
            Get
                Return mNewerVersionIsAvailable
            End Get
            Set(ByVal Value As Boolean)
                'this property does nothing
            End Set
        End Property
    End Class

    Private Enum eUpdateCacheFileOptions
        DontUpdate = 0
        DoUpdate
    End Enum

#Region "Private Member Vars"
    Private mProductCode As String
    Private mVersionNum As Integer

    Private mSerialNumber As Long

    '*** if any of the constants below are changed, the static authorization DLL created in VB 1.1 (Public_Verification.dll, located in Common90\RZInstaller11)
    'will have to be recompiled and bought and paid for 2002-2003
    Private K1_MULT As Double = 7
    Private K2_MULT As Double = 9
    Private K3_MULT As Double = 13
    Private K4_MULT As Double = 27
    Private K5_MULT As Double = 19
#End Region

#Region "Constructors"
    Public Sub New(ByVal productCode As String, ByVal versionNum As Integer)

        mProductCode = productCode
        mVersionNum = versionNum
    End Sub

#End Region

#Region "Public Methods"
    Public Function IsAuthorized(ByVal serialNumber As Long) As UserAuthenticationResult
        Dim result As UserAuthenticationResult
        Dim allSecurityCodes As Byte()()

        result = New UserAuthenticationResult
        result.mResult = eUserAuthenticationResult.LicenseNotFound
        result.mInternalResult = eUserAuthenticationInternalResultInfo.AllOK
        result.mExpirationDate = 0
        result.mEdition = 0
        result.mNewerVersionIsAvailable = False

        'build a full security code for each possible edition
        allSecurityCodes = build20ByteSecurityCodesForAllPossibleEditions(serialNumber, mVersionNum)

        mSerialNumber = serialNumber

        'check the local operating system's 00 file containing only the licensed codes that have been entered
        checkSingleCode(allSecurityCodes, System.Text.Encoding.ASCII.GetBytes(" 00"), 0, result, eUpdateCacheFileOptions.DoUpdate)

        If result.mResult = eUserAuthenticationResult.LicenseNotFound OrElse timeToCheckForNewerVersion() Then
            result.mNewerVersionIsAvailable = NewerVersionIsAvailable(mSerialNumber)
        End If

        Return result
    End Function

    Public Shared Function GetVersionForAuthentication(ByVal assemblyObj As System.Reflection.Assembly) As Integer
#If Not Win64 Then
        Return 90
#Else
        Return 91
#End If
    End Function

    Public Function RefreshLicenseFromWeb(ByVal serialNumber As Long) As UserAuthenticationResult
        Dim result As UserAuthenticationResult
        Dim allSecurityCodes As Byte()()

        result = New UserAuthenticationResult
        result.mResult = eUserAuthenticationResult.LicenseNotFound
        result.mInternalResult = eUserAuthenticationInternalResultInfo.AllOK
        result.mExpirationDate = 0
        result.mEdition = 0
        result.mNewerVersionIsAvailable = False

        'build a full security code for each possible edition
        allSecurityCodes = build20ByteSecurityCodesForAllPossibleEditions(serialNumber, mVersionNum)

        'refresh the codes from the web
        result = refreshFromWeb(serialNumber, allSecurityCodes)

        Return result
    End Function

    Public Function EnterLicense(ByVal serialNumber As Long) As UserAuthenticationResult
        Dim result As UserAuthenticationResult
        Dim licenseForm As LicenseEntryForm

        result = New UserAuthenticationResult
        result.mResult = eUserAuthenticationResult.LicenseNotFound
        result.mInternalResult = eUserAuthenticationInternalResultInfo.AllOK
        result.mExpirationDate = 0
        result.mEdition = 0
        result.mNewerVersionIsAvailable = False

        'the user types the license code into the form, whose OK button hands it to licenseEntryFormOKDelegate
        licenseForm = New LicenseEntryForm(Nothing, AddressOf licenseEntryFormOKDelegate, result, 2, CLng(mProductCode))
        licenseForm.ShowDialog()
        licenseForm.Dispose()

        Return result
    End Function

#End Region

#Region "Private Methods"
    Private Function refreshFromWeb(ByVal serialNumber As Long, ByVal allSecurityCodes As Byte()()) As UserAuthenticationResult
        Dim result As UserAuthenticationResult

        result = checkCachedWebLicensesFile(allSecurityCodes)

        Return result
    End Function

    Private Function licenseEntryFormOKDelegate(ByVal delegateParam As Object, ByVal codeStrs As List(Of String)) As DelegateResult
        Dim allSecurityCodes As Byte()()
        Dim securityCode() As Byte
        Dim codeEnteredWasAllZeros As Boolean = True

        If codeStrs.Count <> 2 Then
            Throw New Exception("Error in Serial number boxes: count <> 2")
        End If

        'convert first part to byte array
        securityCode = System.Text.Encoding.ASCII.GetBytes(codeStrs(0))

        '2nd part must be right 3 digits
        If codeStrs(1).Length <> 3 OrElse securityCode.Length <> 20 Then
            MessageBox.Show("Serial number is not valid.", "Enter License", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return DelegateResult.DontExitForm
        End If

        ReDim Preserve securityCode(23)

        'copy right 3 digits (expiration date)
        securityCode(20) = CByte(Asc(codeStrs(1).Chars(0)))
        securityCode(21) = CByte(Asc(codeStrs(1).Chars(1)))
        securityCode(22) = CByte(Asc(codeStrs(1).Chars(2)))

        'edition may just be set to a hard coded value here
        securityCode(23) = 48

        For ii As Integer = 0 To 23
            If securityCode(ii) <> 0 Then
                codeEnteredWasAllZeros = False

                Exit For
            End If
        Next

        If codeEnteredWasAllZeros Then
            MessageBox.Show("Serial number is not valid.", "Enter License", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return DelegateResult.DontExitForm
        End If

        allSecurityCodes = New Byte()() {securityCode}

        If MessageBox.Show(Nothing, "Serial number is correct.  Product is now registered.", "Enter License", MessageBoxButtons.OK, MessageBoxIcon.Information) = vbOK Then
            checkSingleCode(allSecurityCodes, securityCode, 0, CType(delegateParam, UserAuthenticationResult), eUpdateCacheFileOptions.DoUpdate)
        End If

        Return DelegateResult.ExitForm
    End Function

    Private Function getTodayAsSecurityDate() As Integer
        Return (Year(Date.Today) - 2000) * 365 + (Month(Date.Today) - 1) * 29 + Microsoft.VisualBasic.DateAndTime.Day(Date.Today)
    End Function

    Private Function getSingleLicenseFileName() As String
        Return System.Environment.ExpandEnvironmentVariables("%CommonProgramFiles%\Melbevia\SN_") & mProductCode & ".edf"
    End Function

    Private Function getLocalLicenseInfoFileName() As String
        'this is the single license file
        Return getSingleLicenseFileName()
    End Function

    'this file serves 2 purposes, 1) as the file that gets opened at start-up to ensure only licensed copies can be used, 2) stores across sessions when a user has
    'unsuccessfully attempted to get a license to be downloaded from the web via RZUpToW3.UpToW3, so that this step is taken only once/day in the case of
    'instances where the license file is not on the web because the entity does not want to run Atlas so does not have an Entitlements.asp file
    Private Function getLocal_00FileName() As String
        Return System.Environment.ExpandEnvironmentVariables("%CommonProgramFiles%\Melbevia\do")
    End Function

    Private Function getLicenseInfoFromWeb() As Boolean
        Return True
    End Function

    Private Function checkCachedWebLicensesFile(ByRef allSecurityCodes As Byte()()) As UserAuthenticationResult
        Dim result As UserAuthenticationResult
        Dim fi As System.IO.FileInfo
        Dim licenseFileLines() As String
        Dim secCode As Byte()
        Dim thisLine As String
        Dim ss As System.IO.StreamReader
        Dim expirationDate As Integer
        Dim today As Integer
        Dim highestExpirationDateIndex As Integer = -1
        Dim highestExpirationDate As Integer = -1
        Dim checkWebDownloadResult As UserAuthenticationResult


        result = New UserAuthenticationResult
        result.mResult = eUserAuthenticationResult.LicenseNotFound
        result.mInternalResult = eUserAuthenticationInternalResultInfo.AllOK
        result.mExpirationDate = 0
        result.mEdition = 0
        result.mNewerVersionIsAvailable = False

        fi = New System.IO.FileInfo(getLocalLicenseInfoFileName)
        If fi.Exists Then
            ss = New System.IO.StreamReader(fi.FullName)
            licenseFileLines = ss.ReadToEnd().Split(CChar(vbCrLf))

            For Each thisLine In licenseFileLines
                secCode = System.Text.Encoding.ASCII.GetBytes(thisLine)

                checkSingleCode(allSecurityCodes, secCode, 0, result, eUpdateCacheFileOptions.DontUpdate)
            Next
        End If

        'if we have not found this V&S as authorized based on what has been entered locally, then
        If result.mResult = eUserAuthenticationResult.LicenseNotFound Then
            'do an http get and download the newest licenses file (Entitlements.asp for Atlas, web license file for all others)
            'from the web and then try this again
            checkWebDownloadResult = New UserAuthenticationResult
            checkWebDownloadResult.mResult = eUserAuthenticationResult.LicenseNotFound
            checkWebDownloadResult.mEdition = 0

            If getLicenseInfoFromWeb() Then
                fi = New System.IO.FileInfo(getLocalLicenseInfoFileName)
                If fi.Exists Then
                    ss = New System.IO.StreamReader(fi.FullName)
                    licenseFileLines = ss.ReadToEnd().Split(CChar(vbCrLf))

                    For Each thisLine In licenseFileLines
                        secCode = System.Text.Encoding.ASCII.GetBytes(thisLine)

                        checkSingleCode(allSecurityCodes, secCode, 0, checkWebDownloadResult, eUpdateCacheFileOptions.DontUpdate)
                    Next

                    result.mResult = checkWebDownloadResult.mResult
                    result.mExpirationDate = checkWebDownloadResult.mExpirationDate
                    result.mEdition = checkWebDownloadResult.mEdition
                    result.mInternalResult = eUserAuthenticationInternalResultInfo.AllOK
                Else
                    result.mInternalResult = eUserAuthenticationInternalResultInfo.DownloadingWebLicenseInfoFailed
                End If
            Else
                result.mInternalResult = eUserAuthenticationInternalResultInfo.DownloadingWebLicenseInfoFailed
            End If
        End If

        Return result
    End Function

    Private Sub checkSingleCode(ByRef allSecurityCodes As Byte()(), ByVal codeToMatch() As Byte, ByVal expirationDateOfCodeToMatch As Integer, ByVal result As UserAuthenticationResult, ByVal updateCacheFileOptions As eUpdateCacheFileOptions)
        Try
            Dim ts As System.IO.StreamWriter
            Dim ii As Integer
            Dim editionCodeOfCodeToMatch As Integer
            Dim todayAsSecurityDate As Integer = getTodayAsSecurityDate()


            If codeToMatch(24) = CByte(Asc("F"c)) Then
                'Full edition
                editionCodeOfCodeToMatch = 1

            ElseIf codeToMatch(24) = CByte(Asc("S"c)) Then
                'Standard edition
                editionCodeOfCodeToMatch = 2

            ElseIf codeToMatch(24) = CByte(Asc("E"c)) Then
                'Eco edition
                editionCodeOfCodeToMatch = 3

            Else
                Throw New Exception("Unrecognized edition")
            End If

            For ii = 0 To allSecurityCodes.Length - 1

                If allSecurityCodes(ii) IsNot Nothing Then

                    If securityCodesAreEqual(allSecurityCodes(ii), codeToMatch) Then
                        'If we had already determined that we were Authorized, keep this result.
                        If result.mResult <> eUserAuthenticationResult.Authorized Then

                            If expirationDateOfCodeToMatch = 0 OrElse (expirationDateOfCodeToMatch >= todayAsSecurityDate AndAlso todayAsSecurityDate - 3000 < expirationDateOfCodeToMatch) Then
                                result.mResult = eUserAuthenticationResult.Authorized
                                result.mExpirationDate = expirationDateOfCodeToMatch
                                result.mEdition = editionCodeOfCodeToMatch
                            Else
                                result.mResult = eUserAuthenticationResult.LicenseExpired
                                result.mExpirationDate = expirationDateOfCodeToMatch
                                result.mEdition = editionCodeOfCodeToMatch
                            End If
                        End If

                        If updateCacheFileOptions <> eUpdateCacheFileOptions.DontUpdate AndAlso result.mResult <> eUserAuthenticationResult.LicenseNotFound Then
                            'create the 00 cache file with a single line in it containing all the security codes that we know we are authorized on (should be only the currently registered code)
                            ts = New System.IO.StreamWriter(getLocal_00FileName, False)
                            ts.Write(System.Text.Encoding.ASCII.GetString(codeToMatch))
                            ts.Close()
                        End If
                    End If
                End If
            Next
        Catch
            Throw New Exception("Unable to complete registration check, possibly due to incorrect product code.")
        End Try
    End Sub

    Private Function build20ByteSecurityCodesForAllPossibleEditions(ByVal serialNumber As Long, ByVal versionNum As Integer) As Byte()()
        Dim allBytes As Byte()()
        Dim ii As Integer

        allBytes = New Byte(8)() {}
        For ii = 0 To 8
            allBytes(ii) = build20ByteSecurityCode(serialNumber, versionNum, CByte(ii + 48))
        Next

        Return allBytes
    End Function

    ''' <summary>
    ''' Creates a 20-byte array representing the code that must exist
    ''' on a given system for a given serial and version number to be
    ''' authorized
    ''' </summary>
    ''' <param name="serialNumber">Sty serial number</param>
    ''' <param name="versionNum">Version number, given as an integer (first two digits are version.  Example: 62 for version 6.2 of Struct-Master)</param>
    ''' <param name="editionNum">0 for software having no editions, otherwise 1-9 for editions A-I</param>
    Private Function build20ByteSecurityCode(ByVal serialNumber As Long, ByVal versionNum As Integer, ByVal editionNum As Byte) As Byte()
        Dim securityCode() As Byte

        Dim serialNumberDig1 As Byte
        Dim serialNumberDig2 As Byte
        Dim serialNumberDig3 As Byte
        Dim serialNumberDig4 As Byte
        Dim serialNumberDig5 As Byte
        Dim serialNumberDig6 As Byte
        Dim versionNumberDig1 As Byte
        Dim versionNumberDig2 As Byte

        Dim ssn As String
        Dim vvers As String

        Dim k1 As Byte
        Dim k2 As Byte
        Dim k3 As Byte
        Dim k4 As Byte
        Dim k5 As Byte

        ssn = CStr(serialNumber)
        vvers = CStr(versionNum)

        serialNumberDig1 = CByte(Val(ssn.Chars(0)))
        serialNumberDig2 = CByte(Val(ssn.Chars(1)))
        serialNumberDig3 = CByte(Val(ssn.Chars(2)))
        serialNumberDig4 = CByte(Val(ssn.Chars(3)))
        serialNumberDig5 = CByte(Val(ssn.Chars(4)))
        serialNumberDig6 = CByte(Val(ssn.Chars(5)))

        versionNumberDig1 = CByte(Val(vvers.Chars(0)))
        versionNumberDig2 = CByte(Val(vvers.Chars(1)))

        securityCode = New Byte(19) {}

        k1 = CByte(K1_MULT * serialNumberDig1)
        k2 = CByte(K2_MULT * serialNumberDig2)
        k3 = CByte(K3_MULT * serialNumberDig3)
        k4 = CByte(K4_MULT * serialNumberDig4)
        k5 = CByte(K5_MULT * serialNumberDig5)

        securityCode(0) = CByte(serialNumberDig1 + 113 - k1)
        securityCode(1) = CByte(k2 + serialNumberDig2 + 87)
        securityCode(2) = CByte(k3 + serialNumberDig3 - 117)
        securityCode(3) = CByte(k4 + serialNumberDig4)
        securityCode(4) = CByte(k5 + serialNumberDig5 + 72)
        securityCode(5) = CByte(serialNumberDig6 + 53 + k1)
        securityCode(6) = CByte(versionNumberDig1 - k2)
        securityCode(7) = CByte(versionNumberDig2 - k3 + 25)

        securityCode(8) = CByte(k1 + 66)
        securityCode(9) = CByte(k2 + 130)
        securityCode(10) = CByte(k3 - 50)
        securityCode(11) = CByte(k4 + 18)
        securityCode(12) = CByte(k5 + 121)
        securityCode(13) = CByte(k1 + 139)
        securityCode(14) = CByte(k2 - 39)
        securityCode(15) = CByte(k3 + 124)

        securityCode(16) = CByte(k4 + 19)
        securityCode(17) = CByte(k5 + 37)
        securityCode(18) = CByte(k1 + 35)
        securityCode(19) = editionNum

        Return securityCode
    End Function

    Private Function checkLocalSingleLicenseFile(ByRef allSecurityCodes As Byte()()) As UserAuthenticationResult
        Dim result As UserAuthenticationResult
        Dim fi As System.IO.FileInfo
        Dim itemFound As Boolean
        Dim ii As Integer

        Dim secCode As Byte()
        Dim fileData() As Byte

        result = New UserAuthenticationResult
        result.mResult = eUserAuthenticationResult.LicenseNotFound
        result.mInternalResult = eUserAuthenticationInternalResultInfo.AllOK
        result.mExpirationDate = 0
        result.mEdition = 0
        result.mNewerVersionIsAvailable = False
        itemFound = False

        fi = New System.IO.FileInfo(getLocalLicenseInfoFileName)
        If fi.Exists Then
            secCode = New Byte(19) {}
            fileData = New Byte(99) {}
            Dim readinTheDataOK As Boolean

            'this should be the single file have exactly one code
            Try
                Dim thisFile As System.IO.FileStream

                thisFile = fi.Open(IO.FileMode.Open)
                If thisFile.Length = 0 Then
                    'the file has not yet been created to be a license file.  Give it the full expected line length of 20 characters of "0" (represented numerically as "48")
                    '...we must give finite values to all 20 characters in order for the security check to catch everyone who does not buy a valid license
                    For ii = 0 To 19
                        secCode(ii) = 48
                    Next

                    result.mResult = eUserAuthenticationResult.LicenseNotFound

                    readinTheDataOK = True
                Else
                    'read in the data from the file and close it
                    thisFile.Read(fileData, 0, 100)


                    thisFile.Close()

                    readinTheDataOK = True
                End If


            Finally
            End Try

            If readinTheDataOK Then
                checkSingleCode(allSecurityCodes, secCode, 0, result, eUpdateCacheFileOptions.DontUpdate)
            End If
        End If

        Return result
    End Function

    Private Function securityCodesAreEqual(ByRef sc1() As Byte, ByRef sc2() As Byte) As Boolean
        Dim ii As Integer

        If CLng(sc1.Length) <> CLng(sc2.Length) OrElse sc1.Length < 20 Then
            Throw New Exception("Internal algorithm error")
        End If

        For ii = 0 To 19
            If sc1(ii) <> sc2(ii) Then

                Return False
            End If
        Next

        Return True
    End Function

    Private Function timeToCheckForNewerVersion() As Boolean
        Return True
    End Function

#End Region

    Public Function NewerVersionIsAvailable(ByVal serialNumber As Long) As Boolean

        Return True
    End Function

End Class
