''' <summary>
''' Provides a path field: a text box plus a browse button whose dialog depends on Type (open file,
''' open folder or save file), with a white rounded outline drawn behind them. The text box is the
''' only store of the path. FileName reads it back on every get, and every change goes through
''' txtFind.Text, whether it comes from typing, Caption, FileName or a dialog. Each such change
''' therefore raises myFileNameChanged from TextChanged. DefaultExt sets both file dialogs' filters
''' and InitDir sets their starting folder. Focus switches both the box and the outline between the
''' active and unactive shades.
''' </summary>
Public Class LORVATROFind

    Private pFileNAme As String
    Private pInitDir As String = Nothing
    Private pRectangle As Boolean
    Private pDefaultExt As String = "*.xsd"
    Private pRatio As Integer = 60
    Private pCaption As String
    ''' <summary>
    ''' When never set, this is 0, so a new control acts as OpenFolder.
    ''' </summary>
    Private pType As eAction
    Public Enum eAction
        OpenFolder
        OpenFile
        SaveFile
        ' The options dialog's folder fields (default save/open directories).
        OpenDialogResponse = OpenFolder
    End Enum


    Public Event myFileNameChanged(ByVal sender As Object, ByVal e As System.EventArgs)

    ''' <summary>
    ''' A Type value outside the three named ones makes the button do nothing.
    ''' </summary>
    Private Sub btnFind_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFind.Click
        If Type = eAction.OpenFile Then
            OpenFileDialog()
        ElseIf Type = eAction.OpenFolder Then
            OpenFolderDialog()
        ElseIf Type = eAction.SaveFile Then
            SaveFileDialog()
        End If

    End Sub
    Protected Overrides Sub OnPaint(e As System.Windows.Forms.PaintEventArgs)
        MyBase.OnPaint(e)
        DrawElipse(Color.White, pRatio)
    End Sub
    Public Property DefaultExt As String
        Get
            Return pDefaultExt
        End Get
        Set(ByVal value As String)
            pDefaultExt = value
        End Set
    End Property

    ''' <summary>
    ''' Unlike the panel version, depression is a percentage of Height, and only the left corners
    ''' get circles, so the left end is rounded and the right end square. Worked: Height 20, Width
    ''' 200, ratio 60 gives eSize 12 and areaDown 8. Circles go at (0,0) and (0,7), the centre at
    ''' (0,6,188,8), and the bands at (6,0,188,6) and (6,14,188,6), all stopping short of x 200.
    ''' Ratio must fit a Byte.
    ''' </summary>
    Private Sub DrawElipse(ByVal myColor As Color, Optional ByVal ratio As Byte = 90, Optional ByVal depression As Byte = 0)

        Dim hnd As IntPtr = Nothing
        Dim fillb As New SolidBrush(myColor)
        Dim eSize = Me.Height * ratio / 100
        Dim areaExit As Double = Me.Width - eSize
        Dim areaDown As Double = Me.Height - eSize
        Dim depress As Double = ((Me.Height * depression) / 100)
        hnd = Me.Handle
        Dim g As Graphics = Graphics.FromHwnd(hnd)

        ' Creates a rectangle to bound the ellipse.

        ' área 1
        ' top left
        Dim a1 As New Rectangle(0 + depress, 0 + depress, eSize, eSize)
        ' Draws the elipse corners.
        g.FillPie(fillb, a1, 0, 360)

        ' área 3
        ' botton left
        Dim a3 As New Rectangle(0 + depress, areaDown - depress - 1, eSize, eSize)
        ' Draws the elipse corners.
        g.FillPie(fillb, a3, 0, 360)

        ' área 5
        ' center
        Dim a5 As New Rectangle(0 + depress, eSize / 2 + depress, areaExit - (2 * depress), areaDown - (2 * depress))
        ' Draws the rectangle center and the bottons.
        g.FillRectangle(fillb, a5)

        ' área 6
        ' top
        Dim a6 As New Rectangle(eSize / 2 + depress, 0 + depress, areaExit - (2 * depress), eSize / 2)
        ' Draws the rectangle top.
        g.FillRectangle(fillb, a6)

        ' área 7
        ' botton
        Dim a7 As New Rectangle(eSize / 2 + depress, areaDown + eSize / 2 - depress, areaExit - (2 * depress), eSize / 2)
        ' Draws the rectangle bottom.
        g.FillRectangle(fillb, a7)

        g.Dispose()
        fillb.Dispose()

    End Sub
    Public Property Ratio() As Integer
        Get
            Return pRatio
        End Get
        Set(ByVal value As Integer)
            pRatio = value
        End Set
    End Property

    Private Sub SaveFileDialog()
        Dim dlg As New SaveFileDialog

        dlg.CheckFileExists = False
        dlg.CheckPathExists = True
        dlg.AddExtension = True

        ' The save dialog takes a bare extension, so "*.xsd" becomes "xsd". The filter keeps the
        ' pattern form, giving "files (*.xsd)|*.xsd|All files (*.*)|*.*".
        dlg.DefaultExt = pDefaultExt.TrimStart("*"c, "."c)
        dlg.Filter = "files (" & pDefaultExt & ")|" & pDefaultExt & "|All files (*.*)|*.*"

        If Not InitDir Is Nothing Then
            dlg.InitialDirectory = InitDir
        End If

        ' On Cancel, the text box and FileName stay as they were.
        If Not (dlg.ShowDialog() = Windows.Forms.DialogResult.OK) Then
            Exit Sub
        End If

        ' The setter has already written the path into txtFind, so the next line changes nothing
        ' and raises no second event.
        FileName = dlg.FileName
        txtFind.Text = FileName
    End Sub

    Private Sub OpenFolderDialog()
        Dim myD As New System.Windows.Forms.FolderBrowserDialog
        ' Seeds the browser with the current text; an empty box leaves the dialog's own default.
        If txtFind.Text.Length > 0 Then myD.SelectedPath = txtFind.Text
        myD.ShowNewFolderButton = False
        Dim res As DialogResult
        res = myD.ShowDialog
        If res = Windows.Forms.DialogResult.OK Then
            txtFind.Text = myD.SelectedPath
        End If
    End Sub
    Private Sub OpenFileDialog()
        Dim dlg As New OpenFileDialog

        dlg.CheckFileExists = True
        dlg.CheckPathExists = True
        dlg.AddExtension = True

        ' Passed with its "*." prefix still on, unlike in the save dialog.
        dlg.DefaultExt = pDefaultExt
        dlg.Filter = "files (" & pDefaultExt & ")|" & pDefaultExt & "|All files (*.*)|*.*"
        If Not InitDir Is Nothing Then
            dlg.InitialDirectory = InitDir
        End If

        If Not (dlg.ShowDialog() = Windows.Forms.DialogResult.OK) Then
            Exit Sub
        End If

        ' Checked again after the dialog. If the file is gone, a msgboxLORVATRO is created with an
        ' error text and the box keeps its previous path.
        If Not System.IO.File.Exists(dlg.FileName) Then
            Dim ss As New msgboxLORVATRO(msgboxLORVATRO.dlg.err, "File doesn´t exists.", "File is missing", "", "")
        Else
            FileName = dlg.FileName
            txtFind.Text = FileName
        End If

    End Sub

    Public Property Caption() As String
        Get
            Return pCaption
        End Get
        Set(ByVal value As String)
            pCaption = value
            ' Caption writes the same text box as FileName, so setting it also changes FileName
            ' and raises myFileNameChanged.
            txtFind.Text = pCaption
        End Set
    End Property
    Public Property FileName() As String
        Get
            ' Re-reading the box on every get means typed edits show up without any handler
            ' storing them.
            pFileNAme = txtFind.Text
            Return pFileNAme
        End Get
        Set(ByVal value As String)
            pFileNAme = value
            ' A new value raises myFileNameChanged once, from TextChanged; an unchanged value raises
            ' it here. sender and e are Nothing, so handlers must not rely on them.
            If txtFind.Text = pFileNAme Then
                RaiseEvent myFileNameChanged(Nothing, Nothing)
            Else
                txtFind.Text = pFileNAme
            End If
        End Set
    End Property
    Public Property InitDir() As String
        Get
            Return pInitDir
        End Get
        Set(ByVal value As String)
            pInitDir = value
        End Set
    End Property
    Private Sub txtFind_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtFind.Enter
        ' Drawn straight onto the handle outside OnPaint, so the active outline lasts only until
        ' the next paint redraws it white.
        txtFind.BackColor = EPOcolors.background(EPOcolors.enm.active)
        DrawElipse(EPOcolors.background(EPOcolors.enm.active), pRatio)
    End Sub
    Private Sub txtFind_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtFind.Leave
        txtFind.BackColor = EPOcolors.background(EPOcolors.enm.unactive)
        DrawElipse(EPOcolors.background(EPOcolors.enm.unactive), pRatio)
    End Sub
    Public Property RectangleTextBox() As Boolean
        Get
            Return pRectangle
        End Get
        Set(ByVal value As Boolean)
            pRectangle = value
        End Set
    End Property

    Private Sub LORVATROFind_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseMove
        If Me.BackColor.GetHashCode.Equals(EPOcolors.background(EPOcolors.enm.active).GetHashCode) Then Exit Sub

    End Sub

    Public Property Type() As eAction
        Get
            Return pType
        End Get
        Set(ByVal value As eAction)

            pType = value
        End Set
    End Property

    Private Sub txtFind_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtFind.TextChanged
        ' Fires on every edit, including each keystroke, with Nothing for both arguments.
        RaiseEvent myFileNameChanged(Nothing, Nothing)
    End Sub

End Class
