' Does the caller's part: Example <productCode> <serialNumber>
Imports RIHWSty

Module Example

    Sub Main(ByVal args As String())
        ' The version is read from this program's own assembly, and the same number is passed to
        ' the constructor below.
        Dim versionNum As Integer = RZUserAuthentication.GetVersionForAuthentication(GetType(Example).Assembly)
        Dim auth As New RZUserAuthentication(args(0), versionNum)
        Dim serialNumber As Long = CLng(args(1))

        Console.WriteLine("Version: " & versionNum)
        ' Each check runs through Show, so a check that throws prints its message and the
        ' remaining checks still run.
        Show("IsAuthorized", Function() auth.IsAuthorized(serialNumber).Result)
        Show("RefreshLicenseFromWeb", Function() auth.RefreshLicenseFromWeb(serialNumber).Result)
        ' This call returns its value directly, so there is no .Result to read.
        Show("NewerVersionIsAvailable", Function() auth.NewerVersionIsAvailable(serialNumber))
        Show("EnterLicense", Function() auth.EnterLicense(serialNumber).Result)
    End Sub

    Private Sub Show(ByVal name As String, ByVal getValue As Func(Of Object))
        Try
            ' If the value is Nothing, ToString throws, and the Catch below prints that message
            ' instead.
            Console.WriteLine(name & ": " & getValue().ToString())
        Catch ex As Exception
            Console.WriteLine(name & ": " & ex.Message)
        End Try
    End Sub

End Module
