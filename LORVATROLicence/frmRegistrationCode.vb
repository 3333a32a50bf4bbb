Partial Public Class frmRegistrationCode

    ''' <summary>
    ''' Directory passed to every saveValue call, so the saved settings go with the application
    ''' identified by this path.
    ''' </summary>
    Private pAppDir As String
    Private pMajor As Integer
    ''' <summary>
    ''' Used only together with pMajor, as the divisor that checks the third group of the code.
    ''' </summary>
    Private pMinor As Integer
    Private pLicName As String
    Private pAppName As String

    ''' <summary>
    ''' Stores the arguments for the later check and save steps. InitializeComponent runs first so
    ''' the controls exist before the form is used.
    ''' </summary>
    Public Sub New(ByVal licName As String, _
                   ByVal appDir As String, _
                   ByVal Major As Integer, _
                   ByVal Minor As Integer, ByVal appNAme As String)

        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        pAppDir = appDir
        pMajor = Major
        pMinor = Minor
        pLicName = licName

        pAppName = appNAme


    End Sub

#Region " code "


    ''' <summary>
    ''' Both this button and the Enter key go through CheckCodeOK, so the two paths behave the same.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button1.myClick

        CheckCodeOK()

    End Sub

    ''' <summary>
    ''' On a valid code, saves "R" as "1" and the trimmed code, then closes with DialogResult OK. On
    ''' an invalid code, saves "R" as "0" and closes without setting DialogResult.
    ''' </summary>
    Private Sub CheckCodeOK()

        If (CheckCode() = True) Then
            LORVATRO.config.options.saveValue("R", "1", pAppDir)
            LORVATRO.config.options.saveValue("LicenceCode", txtLicenceCode.Caption.Trim, pAppDir)
            LORVATRO.UI.MessageBox.Show("Licence code is valid. Please ask for the activation code.", LORVATRO.UI.msgboxLORVATRO.dlg.OK)
            Me.DialogResult = Windows.Forms.DialogResult.OK
            Me.Close()

        Else
            LORVATRO.UI.MessageBox.Show("Licence code is not valid.", LORVATRO.UI.msgboxLORVATRO.dlg.YesNo)
            LORVATRO.config.options.saveValue("R", "0", pAppDir)
            Me.Close()
        End If
    End Sub

    Private Sub btnClose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnClose.myClick
        Me.Close()
    End Sub

    'Return False if LicenceInfo registration is invalid
    Private Function CheckCode() As Boolean
        ' Starts True, and each failed group test sets it to False, so all three sums are always
        ' computed before returning.
        Dim ret As Boolean = True
        Dim first5Char As String
        Dim second5Char As String
        Dim third5Char As String

        Dim sum1 As Integer
        Dim sum2 As Integer
        Dim sum3 As Integer

        Dim code As String

        Try
            code = Me.txtLicenceCode.Caption.Trim
            ' Seventeen characters hold three five-character groups at indexes 0-4, 6-10 and
            ' 12-16. The characters at indexes 5 and 11 are never examined.
            If code.Length <> 17 Then
                Return False
            End If

            first5Char = code.Substring(0, 5)
            second5Char = code.Substring(6, 5)
            third5Char = code.Substring(12, 5)

            Dim i As Integer
            sum1 = 0
            sum2 = 0
            sum3 = 0
            For i = 0 To first5Char.Length - 1
                sum1 = sum1 + Asc(first5Char(i))
            Next
            If sum1 Mod 5 <> 0 Then ret = False

            For i = 0 To second5Char.Length - 1
                sum2 = sum2 + (Asc(second5Char(i)))
            Next
            If sum2 Mod 7 <> 0 Then ret = False

            For i = 0 To third5Char.Length - 1
                sum3 = sum3 + (Asc(third5Char(i)))
            Next
            ' With Major 1 and Minor 2, the third sum must be a multiple of 3. If pMajor + pMinor
            ' is 0, Mod throws, and the Catch returns False.
            If sum3 Mod (pMajor + pMinor) <> 0 Then ret = False

            Return ret

        Catch ex As Exception
            Return False
        End Try
    End Function

#End Region

    Private Sub frmRegistrationCode_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        ' Pressing Enter runs the same check as clicking the button.
        If (e.KeyCode = Keys.Enter) Then
            CheckCodeOK()
        End If
    End Sub

    Private Sub frmRegistrationCode_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub
End Class
