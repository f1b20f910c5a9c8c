''' <summary>
''' Shows the program's logo and information. The caller neither keeps nor shows it, so the
''' constructor shows it: as a splash above the main window, or as a modal dialog closed with OK.
''' With AutoClose, it closes itself after a few seconds.
''' </summary>
Public Class AboutDonate
    Public Sub New(ProgramName As String, Trademark As String, Logo As Image, Version As String, ReleaseDate As String, Copyright As String, Company As String, Author As String, Website As String, IsSplash As Boolean, AutoClose As Boolean)
        InitializeComponent()
        Me.picLogo.Image = Logo
        Me.lblName.Text = ProgramName
        Me.lblTrademark.Text = Trademark
        Me.lblVersion.Text = "Version " & Version
        Me.lblReleaseDate.Text = "Released " & ReleaseDate
        Me.lblCopyright.Text = Copyright
        Me.lblCompany.Text = Company
        Me.lblAuthor.Text = Author
        Me.lblWebsite.Text = Website
        Me.btnOK.Visible = Not IsSplash
        Me.tmrClose.Enabled = AutoClose
        If IsSplash Then
            Me.TopMost = True
            Me.Show()
        Else
            Me.ShowDialog()
        End If
    End Sub
    Private Sub tmrClose_Tick(sender As Object, e As EventArgs) Handles tmrClose.Tick
        Me.tmrClose.Stop()
        Me.Close()
    End Sub
End Class
