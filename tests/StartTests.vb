''' <summary>
''' Starts the real main form and checks the title and file box at startup, that window bounds
''' persist between runs, and that the About button opens the information dialog. Each test starts
''' its own form through StartForm, closes the splash and finally closes the form. The bounds test
''' relies on closing to store settings that the next start reads back.
''' </summary>
Public Class StartTests
    <Fact>
    Public Sub StartShowsTitleWithVersionNoFileAndSplash()
        Dim Form As frmADIFedit = StartForm()
        Try
            ' The title ends with the program's three-part version in parentheses.
            Assert.Matches("^ADIF Editor by N0CALL \(v\d+\.\d+\.\d+\)$", Find(Of Label)(Form, "lblTitle").Text)
            Assert.Equal("No File Selected.", Find(Of TextBox)(Form, "txtFile").Text)
            ' A dot count other than the form's 2 shortens the version.
            Assert.Matches("^\d+$", New ProgramInformation(0).Version)
            ' At startup the About form is a splash: exactly one, shown without being modal.
            Dim Splash As AboutDonate = Application.OpenForms.OfType(Of AboutDonate)().Single()
            Assert.True(Splash.Visible)
            Assert.False(Splash.Modal)
        Finally
            ' Finally closes the splash and the form even when an assertion fails, so later tests
            ' don't find a leftover splash in OpenForms.
            CloseSplash()
            Form.Close()
        End Try
    End Sub
    <Fact>
    Public Sub ClosingSavesWindowBoundsAndNextStartRestoresThem()
        Dim First As frmADIFedit = StartForm()
        CloseSplash()
        ' Bounds that change from run to run, so settings left by an earlier run can't pass.
        Dim Bounds As New Rectangle(20 + Environment.TickCount Mod 100, 30, 640 + Environment.TickCount Mod 90, 360)
        First.Bounds = Bounds
        ' Closing the first form stores its bounds; the second form restores them when it starts.
        First.Close()

        Dim Second As frmADIFedit = StartForm()
        CloseSplash()
        Assert.Equal(Bounds, Second.Bounds)
        Second.Close()
    End Sub
    <Fact>
    Public Sub AboutButtonShowsModalDialogWithProgramInformation()
        Dim Form As frmADIFedit = StartForm()
        CloseSplash()
        Dim Modal As Boolean
        Dim Logo As Image = Nothing
        Dim Shown As New List(Of String)
        ' The About dialog is modal, so the click blocks. The timer ticks inside the dialog's
        ' message loop, where it can inspect and close the dialog.
        Dim Closer As New Timer With {.Interval = 100}
        AddHandler Closer.Tick,
            Sub()
                Dim About As AboutDonate = Application.OpenForms.OfType(Of AboutDonate)().FirstOrDefault()
                If About Is Nothing Then Return
                ' Stopping the timer first keeps a later tick from acting on the dialog again.
                Closer.Stop()
                Modal = About.Modal
                For Each Item As Control In About.Controls
                    Shown.Add(Item.Text)
                Next
                Logo = Find(Of PictureBox)(About, "picLogo").Image
                ' Clicking OK ends ShowDialog, which lets ClickToolButton return.
                Find(Of Button)(About, "btnOK").PerformClick()
            End Sub
        Closer.Start()
        ClickToolButton(Form, "tsbtnAbout")
        Closer.Dispose()

        Assert.True(Modal)
        Assert.NotNull(Logo)
        Assert.Contains("ADIFedit", Shown)
        Assert.Contains(Shown, Function(Text) Text Like "Version #*.#*.#*")
        Assert.Contains(Shown, Function(Text) Text Like "Released ?*")
        Assert.Contains("Jordan Miller, N0XYZ", Shown)
        Assert.Contains("https://jmiller.example", Shown)
        ' No About form may remain open once OK has closed it.
        Assert.Empty(Application.OpenForms.OfType(Of AboutDonate)())
        Form.Close()
    End Sub
End Class
