''' <summary>
''' Shows the machine values held by Var.HDDinfo in four drop-down lists: domain names, MAC
''' addresses, network entries and disk numbers. The Load handler copies every entry of each list
''' into its combo box and then selects the first item in each one. Each list therefore needs at
''' least one entry for the form to open. The close button only closes the form.
''' </summary>
Public Class frmSystemInfo

    Public Sub New()
        MyBase.New()
        Me.InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    Private Sub btnClose_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnClose.myClick
        Me.Close()
    End Sub

    Private Sub frmSystemInfo_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim I As Integer
        For I = 0 To Var.HDDinfo.DomainName.Count - 1
            comDomain.Items.Add(Var.HDDinfo.DomainName(I))
        Next
        For I = 0 To Var.HDDinfo.MAC.Count - 1
            comMac.Items.Add(Var.HDDinfo.MAC(I))
        Next
        For I = 0 To Var.HDDinfo.NET.Count - 1
            comIP.Items.Add(Var.HDDinfo.NET(I))
        Next
        For I = 0 To Var.HDDinfo.getHDDnumber.Count - 1
            comDisk.Items.Add(Var.HDDinfo.getHDDnumber(I))
        Next
        comDisk.SelectedIndex = 0
        comDomain.SelectedIndex = 0
        comIP.SelectedIndex = 0
        comMac.SelectedIndex = 0
    End Sub

End Class
