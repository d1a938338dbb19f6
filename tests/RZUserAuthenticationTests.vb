Imports System.IO
Imports System.Linq
Imports System.Windows.Forms
Imports Xunit
Imports RIHWSty.RZUserAuthentication

''' <summary>
''' xUnit makes a new instance for each test, so every test gets its own temporary folder and
''' RZUserAuthentication object.
''' </summary>
Public Class RZUserAuthenticationTests
    Implements IDisposable

    ''' <summary>
    ''' This is the message of the exception the licence check throws when it refuses.
    ''' </summary>
    Private Const Refusal As String = "Unable to complete registration check, possibly due to incorrect product code."
    Private ReadOnly commonFolder As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
    ''' <summary>
    ''' The test that writes a licence file builds its name, SN_12345678.edf, from this product
    ''' code. The test assembly's version must also read as 90.
    ''' </summary>
    Private ReadOnly auth As New RZUserAuthentication("12345678", 90)
    ''' <summary>
    ''' Holds messages from exceptions that OK clicks raise inside enterCode, so a test can assert
    ''' on them after the dialog closes.
    ''' </summary>
    Private ReadOnly clickErrors As New List(Of String)

    Public Sub New()
        Directory.CreateDirectory(commonFolder)
        ' The variable is set for the whole process, so licence lookups under the common program
        ' files folder land in this test's temporary folder.
        Environment.SetEnvironmentVariable("CommonProgramFiles", commonFolder)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' The recursive delete also removes any licence files or subfolders a test created.
        Directory.Delete(commonFolder, True)
    End Sub

    <Fact>
    Public Sub IsAuthorizedRefusesWithoutALicence()
        ' The fresh folder holds no licence, so the check throws with the refusal message rather
        ' than returning a result.
        Dim ex = Assert.Throws(Of Exception)(Sub() auth.IsAuthorized(123456))
        Assert.Equal(Refusal, ex.Message)
    End Sub

    <Fact>
    Public Sub SerialNumberNeedsSixDigits()
        ' The test expects a two-digit serial to fail with an index error, not the refusal.
        Assert.Throws(Of IndexOutOfRangeException)(Sub() auth.IsAuthorized(12))
    End Sub

    <Fact>
    Public Sub VersionAndNewerVersionAreAsWritten()
        Assert.Equal(90, RZUserAuthentication.GetVersionForAuthentication(GetType(RZUserAuthenticationTests).Assembly))
        Assert.True(auth.NewerVersionIsAvailable(123456))
    End Sub

    <Fact>
    Public Sub RefreshLicenseFromWebReadsTheLicenceFile()
        ' With no licence file present, the result is LicenseNotFound and nothing is thrown.
        Assert.Equal(eUserAuthenticationResult.LicenseNotFound, auth.RefreshLicenseFromWeb(987654).Result)

        Directory.CreateDirectory(Path.Combine(commonFolder, "Melbevia"))
        ' Once a file with the product code's name exists, holding text that is not a licence, the
        ' refresh throws the refusal instead.
        File.WriteAllText(Path.Combine(commonFolder, "Melbevia", "SN_12345678.edf"), "a line of text")
        Dim ex = Assert.Throws(Of Exception)(Sub() auth.RefreshLicenseFromWeb(987654))
        Assert.Equal(Refusal, ex.Message)
    End Sub

    'runs the steps one a tick, each from its own timer, so that the next one also runs inside a modal loop that the step opens
    Private Sub drive(ByVal ParamArray steps As Action())
        ' An empty list ends the recursion.
        If steps.Length = 0 Then Return

        ' A Windows Forms timer ticks only while a message loop is pumping. The test calls
        ' EnterLicense after drive returns, so the first tick fires inside that dialog's loop. The
        ' 300 ms interval gives the dialog time to show.
        Dim timer As New Timer With {.Interval = 300}
        AddHandler timer.Tick, Sub()
                                   timer.Stop()
                                   ' The next timer is armed before the step runs, because a step
                                   ' may open a modal box and block. For steps A, B, C: tick one
                                   ' arms B and C, then runs A. If A opens a message box, B's tick
                                   ' runs inside that box's loop.
                                   drive(steps.Skip(1).ToArray())
                                   steps(0)()
                               End Sub
        timer.Start()
    End Sub

    Private Function theDialog() As LicenseEntryForm
        ' Single throws if no dialog is open, or more than one, so a step that runs too early
        ' fails loudly.
        Return Application.OpenForms.OfType(Of LicenseEntryForm)().Single()
    End Function

    'closes the open message box with OK and gives the text it showed
    Private Function closeMessageBox() As String
        ' The box is found by its type name, and the reflection picks the first private string
        ' field whose value differs from the caption.
        Dim box = Application.OpenForms.Cast(Of Form)().Single(Function(f) f.GetType().Name = "MessageBoxForm")
        Dim text = box.GetType().GetFields(Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).
            Where(Function(field) field.FieldType Is GetType(String)).Select(Function(field) CStr(field.GetValue(box))).First(Function(value) value <> box.Text)
        ' Setting DialogResult closes the modal box, and the step that opened it continues.
        box.DialogResult = DialogResult.OK
        Return text
    End Function

    Private Sub enterCode(ByVal code As String, ByVal digits As String)
        ' Only the code and the product ID are filled in; the serial comes from the EnterLicense
        ' call.
        theDialog.EngineLicenseCodeTextBox.Text = code
        theDialog.ProductIDTextBox.Text = digits
        Try
            theDialog.OKButton.PerformClick()
        Catch ex As Exception
            'what a user's click raises goes to Application.ThreadException and the dialog stays open; from a timer it would end ShowDialog
            clickErrors.Add(ex.Message)
        End Try
    End Sub

    'whether the control lies wholly inside the visible part of each control that holds it
    Private Function isShown(ByVal control As Control) As Boolean
        ' Screen coordinates let rectangles from different parents be compared directly.
        Dim bounds = control.RectangleToScreen(control.ClientRectangle)
        Dim parent = control.Parent

        Do While parent IsNot Nothing
            ' Any ancestor that clips even part of the control makes it count as hidden.
            If Not parent.RectangleToScreen(parent.ClientRectangle).Contains(bounds) Then Return False
            parent = parent.Parent
        Loop
        Return True
    End Function

    <Fact>
    Public Sub CancelRaisesUserCanceledAndClosesTheDialog()
        Dim canceled As Boolean = False
        Dim scrolledToCancel As Boolean

        drive(Sub()
                  AddHandler theDialog.UserCanceled, Sub() canceled = True
                  ' Scrolling to the bottom of the panel should bring the cancel button into view,
                  ' which isShown then checks.
                  theDialog.FlowLayoutPanel1.AutoScrollPosition = New Drawing.Point(0, theDialog.FlowLayoutPanel1.DisplayRectangle.Height)
                  scrolledToCancel = isShown(theDialog.CancelLicenseButton)
                  theDialog.CancelLicenseButton.PerformClick()
              End Sub)

        ' Cancelling yields LicenseNotFound, and EnterLicense returns only once the dialog has
        ' closed.
        Assert.Equal(eUserAuthenticationResult.LicenseNotFound, auth.EnterLicense(123456).Result)
        Assert.True(canceled)
        Assert.True(scrolledToCancel)
    End Sub

    <Fact>
    Public Sub OKRefusesAMalformedCodeAndStaysOpen()
        Dim messages As New List(Of String)
        Dim stillOpen As Boolean

        ' A 19-character code is expected to be refused with a message box while the dialog stays
        ' open. The last step cancels so that EnterLicense returns.
        drive(Sub() enterCode("ABCDEFGHIJKLMNOPQRS", "123"),
              Sub() messages.Add(closeMessageBox()),
              Sub() stillOpen = theDialog.Visible,
              Sub() theDialog.CancelLicenseButton.PerformClick())

        auth.EnterLicense(123456)
        Assert.Equal({"Serial number is not valid."}, messages)
        Assert.True(stillOpen)
    End Sub

    <Fact>
    Public Sub OKHandsAWellFormedCodeToTheLicenceCheckWhichRefuses()
        Dim messages As New List(Of String)
        Dim fieldsEditable As Boolean

        drive(Sub()
                  fieldsEditable = theDialog.EngineLicenseCodeTextBox.Visible AndAlso Not theDialog.EngineLicenseCodeTextBox.ReadOnly AndAlso Not theDialog.ProductIDTextBox.ReadOnly
                  ' A 20-character code passes the form's own check, which shows a success
                  ' message. The licence check then throws the refusal, which lands in
                  ' clickErrors.
                  enterCode("ABCDEFGHIJKLMNOPQRST", "123")
              End Sub,
              Sub() messages.Add(closeMessageBox()),
              Sub() theDialog.CancelLicenseButton.PerformClick())

        Assert.Equal(eUserAuthenticationResult.LicenseNotFound, auth.EnterLicense(123456).Result)
        Assert.True(fieldsEditable)
        Assert.Equal({"Serial number is correct.  Product is now registered."}, messages)
        Assert.Equal({Refusal}, clickErrors)
        ' Despite the success message, nothing is written under the common folder.
        Assert.Empty(Directory.GetFileSystemEntries(commonFolder))
    End Sub

    <Fact>
    Public Sub CopyAllPutsTheThreeFieldsOnTheClipboard()
        Dim copied As String = Nothing

        drive(Sub()
                  theDialog.SerialNumberTextBox.Text = "123456"
                  theDialog.ProductIDTextBox.Text = "123"
                  theDialog.EngineLicenseCodeTextBox.Text = "ABCDEFGHIJKLMNOPQRST"
                  ' The menu item is expected to join the serial, product ID and code with CRLF,
                  ' in that order.
                  theDialog.ContextMenuStrip.Items("CopyAllToolStripMenuItem").PerformClick()
                  ' The clipboard is read in the same step, while the dialog is still open.
                  copied = Clipboard.GetText()
                  theDialog.CancelLicenseButton.PerformClick()
              End Sub)

        auth.EnterLicense(123456)
        Assert.Equal("123456" & vbCrLf & "123" & vbCrLf & "ABCDEFGHIJKLMNOPQRST", copied)
    End Sub

End Class
