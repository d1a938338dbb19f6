Imports System.Security.Permissions

Partial Friend Class LicenseEntryForm

    Private MySTY As STYClass
    Public Event UserCanceled()
    Private mSerialNbr As Integer
    Private mProductCode As Integer
    Private mDBSettings As MelbeviaCommon.DBSettings

    ''' <summary>
    ''' When Nothing, OK only checks field lengths; when set, OK passes the typed codes to it and
    ''' lets its result decide whether the form closes.
    ''' </summary>
    Private mOKDelegate As OKDelegate
    ''' <summary>
    ''' Only 1 or 2 are accepted when a delegate is set; any other value makes OK throw.
    ''' </summary>
    Private mNumEditFields As Integer
    Private mProductCodeForDelegate As Long
    Private mDelegateParam As Object
    Public Enum DelegateResult
        ExitForm = 1
        DontExitForm = 2
    End Enum
    Public Delegate Function OKDelegate(ByVal delegateParam As Object, ByVal codeStrs As List(Of String)) As DelegateResult

    Public Sub New(ByRef Security As STYClass, ByVal DBSettings As MelbeviaCommon.DBSettings)
        InitializeComponent()

        MySTY = Security
        mDBSettings = DBSettings
    End Sub

    ''' <summary>
    ''' Delegate mode; mDBSettings stays unset here.
    ''' </summary>
    Public Sub New(ByRef Security As STYClass, ByRef okDel As OKDelegate, ByVal delegateParam As Object, ByVal numEditFields As Integer, ByVal productCode As Long)
        InitializeComponent()

        mOKDelegate = okDel
        mDelegateParam = delegateParam
        mNumEditFields = numEditFields
        mProductCodeForDelegate = productCode
        MySTY = Security

        'make the fields the OK button hands to the delegate editable and visible
        EngineLicenseCodeTextBox.ReadOnly = False
        EngineLicenseCodeTextBox.Visible = True
        Label5.Visible = True
        ' The product ID box is editable only when two fields go to the delegate.
        ProductIDTextBox.ReadOnly = (numEditFields < 2)
    End Sub

    Private Sub LicenseEntryForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        ' Grows or shrinks the window so its client area matches the picture exactly once either
        ' dimension is too small. For example, client height 300 with a 360-high image adds 60 to
        ' Height, and client width 500 with a 400-wide image takes 100 off Width.
        If ClientSize.Height < PictureBox1.Image.Height OrElse ClientSize.Width < PictureBox1.Image.Width Then
            Height += PictureBox1.Image.Height - ClientSize.Height
            Width += PictureBox1.Image.Width - ClientSize.Width
        End If
    End Sub

    Private Sub OKButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles OKButton.Click
        If mOKDelegate Is Nothing Then

            ' Rejects input if serial or product ID is under 8 characters or the engine code is
            ' under 17.
            If SerialNumberTextBox.Text.Length < 8 OrElse ProductIDTextBox.Text.Length < 8 OrElse EngineLicenseCodeTextBox.Text.Length < 17 Then
                MessageBox.Show("Serial number is not valid.", "Enter License", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Return
            End If
        ElseIf mNumEditFields = 1 Then
            ' The list order is fixed: engine code first, then product ID in the two-field case.
            If mOKDelegate(mDelegateParam, New List(Of String) From {EngineLicenseCodeTextBox.Text}) = DelegateResult.ExitForm Then
                Close()
            End If
        ElseIf mNumEditFields = 2 Then
            If mOKDelegate(mDelegateParam, New List(Of String) From {EngineLicenseCodeTextBox.Text, ProductIDTextBox.Text}) = DelegateResult.ExitForm Then
                Close()
            End If
        Else
            Throw New Exception("Program error:  Developer specified unusual # of edit fields (neither 1 nor 2) for license entry form.")
        End If
    End Sub

    Private Sub CancelLicenseButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CancelLicenseButton.Click
        ' Raised before Close, so handlers run while the form is still open.
        RaiseEvent UserCanceled()
        Close()
    End Sub

    Private Sub CopyAllToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CopyAllToolStripMenuItem.Click
        ' Copies all three fields, one per line, separated by CRLF.
        Clipboard.SetText(SerialNumberTextBox.Text & vbCrLf & ProductIDTextBox.Text & vbCrLf & EngineLicenseCodeTextBox.Text)
    End Sub
End Class
