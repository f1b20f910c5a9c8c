''' <summary>
''' Drives the ADIF editor form through its private load, save, delete and sort methods, then checks
''' the grid, the header box and the error log they leave behind. xUnit makes a new instance for
''' each test, so each test gets a fresh form from the field initializer. The constructor closes the
''' splash that starting the form opens, and Dispose releases the form. Open and Save go through
''' temporary files, so each test round-trips real file text. Table, Cells and SelectRows read and
''' set the grid.
''' </summary>
Public Class AdifTests
    Implements IDisposable
    Private Const Header As String = "Test log" & vbCrLf & "<ADIF_VER:5>3.1.4" & vbCrLf
    Private Const Records As String =
        "<CALL:5>K1ABC<QSO_DATE:8>20240302<TIME_ON:6>101500<NAME:10>John Smith<EOR>" & vbCrLf &
        "<CALL:5>W2XYZ<QSO_DATE:8>20240301<TIME_ON:6>093000<COMMENT:8>nice qso<EOR>" & vbCrLf &
        "<CALL:5>N3DEF<QSO_DATE:8>20240301<TIME_ON:6>083000<EOR>" & vbCrLf
    ''' <summary>
    ''' The field initializer runs before the constructor body, so the splash opened by StartForm
    ''' already exists when CloseSplash looks for it.
    ''' </summary>
    Private ReadOnly Form As frmADIFedit = StartForm()

    Public Sub New()
        CloseSplash()
    End Sub
    Public Sub Dispose() Implements IDisposable.Dispose
        Form.Dispose()
    End Sub
    ''' <summary>
    ''' Loads an ADIF text into the form as the Open button does, and returns its message.
    ''' </summary>
    Private Function Open(Text As String, Optional ByRef Loaded As Boolean = True) As String
        Dim FileName As String = IO.Path.GetTempFileName()
        IO.File.WriteAllText(FileName, Text)
        ' The second item starts empty and receives the load message.
        Dim Args() As Object = {FileName, ""}
        ' LoadADIF's second parameter is ByRef, and Invoke writes its value back into Args. That
        ' is why Args is kept in a variable and its second item is returned.
        Loaded = CBool(CallPrivate(Form, "LoadADIF", Args))
        IO.File.Delete(FileName)
        ' Only a successful load refreshes the header box.
        If Loaded Then CallPrivate(Form, "DisplayHeader", "")
        Return CStr(Args(1))
    End Function
    Private Function Save(SelectedOnly As Boolean) As String
        Dim FileName As String = IO.Path.GetTempFileName()
        ' SaveADIF must report success; the written text is read back so a test can pass it
        ' straight to Open.
        Assert.True(CBool(CallPrivate(Form, "SaveADIF", FileName, SelectedOnly, "")))
        Dim Text As String = IO.File.ReadAllText(FileName)
        IO.File.Delete(FileName)
        Return Text
    End Function
    Private ReadOnly Property Grid As DataGridView
        Get
            Return Find(Of DataGridView)(Form, "dgvQSOs")
        End Get
    End Property
    Private Function Cells(Column As String) As String()
        ' Cells of fields a record lacks are expected to read as empty strings.
        Return Grid.Rows.Cast(Of DataGridViewRow)().Select(Function(Row) Row.Cells(Column).Value.ToString()).ToArray()
    End Function
    ''' <summary>
    ''' Every column's cells, in grid order.
    ''' </summary>
    Private Function Table() As List(Of String())
        Return Grid.Columns.Cast(Of DataGridViewColumn)().Select(Function(C) Cells(C.Name)).ToList()
    End Function
    Private Function ErrorLog() As String
        Return IO.File.ReadAllText(IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments), "ADIFEditErrorLog.txt"))
    End Function
    Private Sub SelectRows(ParamArray Indexes() As Integer)
        Grid.ClearSelection()
        For Each Index As Integer In Indexes
            Grid.Rows(Index).Selected = True
        Next
    End Sub

    <Fact>
    Public Sub OpenShowsRowPerQSOColumnPerFieldSortedByDateAndTime()
        Assert.Equal("", Open(Header & "<EOH>" & vbCrLf & Records))
        ' Columns follow the first appearance of each field: NAME comes from the first record and
        ' COMMENT from the second.
        Assert.Equal({"CALL", "QSO_DATE", "TIME_ON", "NAME", "COMMENT"}, Grid.Columns.Cast(Of DataGridViewColumn)().Select(Function(C) C.Name))
        ' Rows are ordered by QSO_DATE, then TIME_ON. Both 20240301 records come first, 083000
        ' before 093000, and the 20240302 record comes last.
        Assert.Equal({"N3DEF", "W2XYZ", "K1ABC"}, Cells("CALL"))
        Assert.Equal({"2024-03-01", "2024-03-01", "2024-03-02"}, Cells("QSO_DATE"))
        Assert.Equal({"08:30:00", "09:30:00", "10:15:00"}, Cells("TIME_ON"))
        ' The header box holds the text before the end-of-header tag, without the tag.
        Assert.Equal(Header, Find(Of TextBox)(Form, "txtHeader").Text)

        ' A lower-case end-of-header tag must work the same way, and reopening must give the same
        ' five columns rather than adding to the old ones.
        Open(Header & "<eoh>" & vbCrLf & Records)
        Assert.Equal(Header, Find(Of TextBox)(Form, "txtHeader").Text)
        Assert.Equal(5, Grid.Columns.Count)
    End Sub
    <Fact>
    Public Sub FileWithoutHeaderShowsNoHeaderTextInRedOnYellow()
        Open(Records)
        Dim HeaderBox As TextBox = Find(Of TextBox)(Form, "txtHeader")
        Assert.Equal("File does not have a header.", HeaderBox.Text)
        Assert.Equal(Color.Red, HeaderBox.ForeColor)
        Assert.Equal(Color.LemonChiffon, HeaderBox.BackColor)
        ' Without a header, all three records still load.
        Assert.Equal(3, Grid.Rows.Count)
    End Sub
    <Fact>
    Public Sub SaveAllThenReopenGivesTheSameQSOsAndHeader()
        Open(Header & "<EOH>" & vbCrLf & Records)
        Dim Before As List(Of String()) = Table()

        Assert.Equal("", Open(Save(False)))
        ' Table compares every column, so the saved file must keep each field, the row order and
        ' the empty cells.
        Assert.Equal(Before, Table())
        Assert.Equal({"", "nice qso", ""}, Cells("COMMENT"))
        Assert.Equal({"", "", "John Smith"}, Cells("NAME"))
        Assert.Equal(Header, Find(Of TextBox)(Form, "txtHeader").Text)
    End Sub
    <Fact>
    Public Sub SaveSelectedWritesOnlyTheSelectedRows()
        Open(Records)
        SelectRows(0, 2)
        Open(Save(True))
        ' After the date sort, rows 0 and 2 are N3DEF and K1ABC; ordering the calls makes the
        ' check independent of row order.
        Assert.Equal({"K1ABC", "N3DEF"}, Cells("CALL").OrderBy(Function(C) C))
    End Sub
    <Fact>
    Public Sub DeleteSelectedRemovesTheSelectedQSOsFromLaterSaves()
        Open(Records)
        SelectRows(0)
        ' Row 0 is N3DEF, the earliest QSO; the other rows keep their order.
        Assert.True(CBool(CallPrivate(Form, "DeleteSelectedQSOs", "")))
        Assert.Equal({"W2XYZ", "K1ABC"}, Cells("CALL"))

        Open(Save(False))
        Assert.Equal({"W2XYZ", "K1ABC"}, Cells("CALL"))
    End Sub
    <Fact>
    Public Sub RightClickRestoresDateAndTimeOrderAfterAColumnSort()
        ' Calls the MouseUp handler directly with a right-button event: one click at point 5,5 and
        ' a wheel delta of 0.
        Dim RightClick As Action = Sub() CallPrivate(Form, "dgvQSOs_MouseUp", Grid, New MouseEventArgs(MouseButtons.Right, 1, 5, 5, 0))
        ' Before a file is loaded, and with a file that lacks TIME_ON, it changes nothing.
        RightClick()
        Open("<CALL:5>K1ABC<QSO_DATE:8>20240302<EOR><CALL:5>W2XYZ<QSO_DATE:8>20240301<EOR>")
        RightClick()
        ' Without TIME_ON the rows stay in file order, even though K1ABC's date is later.
        Assert.Equal({"K1ABC", "W2XYZ"}, Cells("CALL"))

        Open(Records)
        ' Sorting by a column moves the rows away from date-and-time order.
        Grid.Sort(Grid.Columns("CALL"), ComponentModel.ListSortDirection.Descending)
        Assert.Equal({"W2XYZ", "N3DEF", "K1ABC"}, Cells("CALL"))

        RightClick()
        ' The right-click puts back the order the rows had after loading.
        Assert.Equal({"N3DEF", "W2XYZ", "K1ABC"}, Cells("CALL"))
    End Sub
    <Fact>
    Public Sub BadRecordFailsTheOpenWithItsMessageAndLogErrorLogsItAndCloses()
        Dim Loaded As Boolean
        ' This record makes LoadADIF fail, and the reason comes back through its ByRef argument.
        Dim Message As String = Open("<CALL:5>K1ABC<BAD>x<EOR>", Loaded)
        Assert.False(Loaded)
        Assert.NotEqual("", Message)

        ' LogError shows a modal message box.
        Answer(Sub() Form.LogError(New ApplicationException(Message)))

        ' The log in the Documents folder may hold entries from earlier runs, so only its end is
        ' checked: the exception type and message, then a blank line.
        Assert.EndsWith("System.ApplicationException: " & Message & vbCrLf & vbCrLf, ErrorLog())
        ' LogError also closes the form.
        Assert.False(Form.Visible)
    End Sub
    <Theory>
    <InlineData("tsbtnSaveAll")>
    <InlineData("btnSaveSelected")>
    Public Sub SaveToAnUnwritableFileIsLoggedAndCloses(Button As String)
        Open(Records)
        SelectRows(0)
        ' No user, root included, can create a file in /proc/self.
        Answer(Sub() ClickToolButton(Form, Button), "/proc/self/qsos.adi")

        ' The log's last entry names the file.
        Assert.Matches("/proc/self/qsos\.adi[^*]*$", ErrorLog())
        ' A failed save ends the same way as LogError: the error is logged and the form is closed.
        Assert.False(Form.Visible)
    End Sub
End Class
