' Shows a feedback form that sends a message over HTTP, with the sender's address filled in from a
' registration XML file under the working directory. The constructor keeps the recipient and
' builds that file's path, and Load reads the path to fill and lock the fields. Send checks that a
' sender is present, joins To, From, Subject and Message lines with CRLF, and posts the text. If
' the post fails, it shows the error and opens the mail client instead.
Imports LORVATRO.XMLProtocolModule
Imports LORVATRO.config.options
Imports Var.SharedVariables
Imports LORVATRO.UI
Imports System.IO
Imports System.Drawing

Public Class frmFeedBack
    Inherits LORVATRO.UI.frmUI
    ''' <summary>
    ''' The recipient given to the constructor; Load puts it in the To field only when the
    ''' registration file exists.
    ''' </summary>
    Private pEmail As String
    Private pFile As String
    Public Sub New(ByVal EmailTo As String, ByVal WorkingDirectory As String)

        MyBase.New()

        pEmail = EmailTo
        pFile = WorkingDirectory & "\config\registration.xml"

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.myClick
        Me.Close()
    End Sub
    Private Sub btnSend_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSend.myClick
        Dim Txt As String
        Dim strResulttmp As String
        Dim bSuccess As Boolean

        Try

            ' An empty or whitespace-only sender turns the box yellow and returns without posting
            ' or closing; typing clears the colour again.
            If txtFrom.Caption.Trim.Length = 0 Then
                txtFrom.TextBox.BackColor = Color.Yellow
                Exit Sub
            End If

            Dim Post As New HTTP.POST

            ' Each header ends with CRLF, so a message "hi" gives four lines, the last being
            ' "Message:hi"; the body itself may span further lines.
            Txt = "To:" & txtTo.Caption

            Txt = Txt & ControlChars.CrLf
            Txt = Txt & "From:" & txtFrom.Caption
            Txt = Txt & ControlChars.CrLf
            Txt = Txt & "Subject:" & txtSubject.Caption
            Txt = Txt & ControlChars.CrLf
            Txt = Txt & "Message:" & rtxtBody.Text


            ' Any exception from composing or posting, and a post that reports failure, lands in
            ' the Catch, which shows the error and opens the mail client instead.
            strResulttmp = Post.SendData("http://www.vendor.example/myXMLTransmitter.php", "", "", 10, Txt, bSuccess)
            ' SendData reports its outcome through bSuccess, and its returned text becomes the
            ' exception message that the Catch shows.
            If Not bSuccess Then Throw New Exception(strResulttmp)

        Catch

            Dim temp As New msgboxLORVATRO(msgboxLORVATRO.dlg.err_ok, Err.Description, "Info", "", "")
            temp.ShowDialog()

            Try
                ' Any failure to start the mail client is ignored, so the form still closes.
                Process.Start("mailto:" & txtTo.Text)
            Catch
            End Try

        End Try


        ' Reached after a successful send and after the fallback, but not after the empty-sender
        ' exit.
        Me.Close()


    End Sub
    Public Sub myMail()

    End Sub


    Private Sub frmFeedBack_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim LORVATROUserName As String = ""
        If System.IO.File.Exists(pFile) Then
            LORVATROUserName = LORVATRO.config.options.returnValue("txtemail", pFile)
            txtTo.Caption = pEmail
            Dim xmlDoc As New DataSet()
            'Read the xml schema and xml document into the new dataset.
            xmlDoc.ReadXml(pFile)
            ' Uses the dataset's second table; when row 0 has no txtemail column, the sender stays
            ' empty.
            Dim XmlTable As DataTable = xmlDoc.Tables(1)
            Dim XmlView As DataRow = xmlDoc.Tables(1).Rows(0)
            Try
                LORVATROUserName = XmlView.Item("txtemail")

            Catch
                LORVATROUserName = ""
            End Try

            XmlTable = Nothing
        End If
        txtSubject.Caption = ApplicationName
        txtFrom.Caption = LORVATROUserName
        rtxtBody.Select()


        ' Fields that were filled in are locked, so From stays editable only when no address was
        ' found.
        If txtSubject.Caption <> "" Then
            txtSubject.Enabled = False
        End If

        If txtFrom.Caption <> "" Then
            txtFrom.Enabled = False
        End If
    End Sub

    Private Sub EpOlabel2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles EpOlabel2.Click

    End Sub

    Private Sub txtFrom_OnTextChangedLORVATRO(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtFrom.OnTextChangedLORVATRO
        txtFrom.TextBox.BackColor = Color.White
    End Sub

   
End Class
