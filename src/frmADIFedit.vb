Public Class frmADIFedit
    Private Const EOH As String = "<EOH>"
    Private Const EOR As String = "<EOR>"
    ''' <summary>
    ''' This text is also a sentinel. HeaderText holds it when the file has no header, and a header
    ''' equal to it is treated as absent on display and save.
    ''' </summary>
    Private Const NO_HEADER As String = "File does not have a header."
    Private Const NO_FILE As String = "No File Selected."
    Private Enum CanOpenFileReturnCodes As Byte
        NoError
        NotFound
        NoDefault
        UnknownError
    End Enum
    Public Declare Function FindExecutable Lib "shell32.dll" Alias "FindExecutableA" (ByVal lpFile As String, ByVal lpDirectory As String, ByVal lpResult As Text.StringBuilder) As Integer

    Private MyInfo As New ProgramInformation(2, Nothing, Nothing, Nothing, Nothing)
    Private FileText As String
    Private HeaderText As String
    Private HdrSep As String
    Private QSOsep As String = ""
    Private QSOtext As String = ""
    Private QSOs As List(Of String)
    Private QSOfields As List(Of String)
    Private QSOdata As DataTable
    Private QSOview As DataView
    Private MoveForm As Boolean
    Private MoveForm_MousePosition As Point

    Private Sub frmADIFedit_Closing(sender As Object, e As ComponentModel.CancelEventArgs) Handles Me.Closing
        ' Save window size/position settings.
        Me.WindowState = FormWindowState.Normal
        ' The window state is set to Normal first so the saved bounds are those of the restored
        ' window, not the maximized or minimized ones.
        My.Settings.WindowPosition = Me.Location
        My.Settings.WindowSize = Me.Size
        My.Settings.Save()
    End Sub
    Private Sub frmADIFedit_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Use program information to populate 'About Dialog'.
        MyInfo = New ProgramInformation(2, Nothing, Nothing, Nothing, Nothing)
        Dim TheAboutDialog As New AboutDonate(MyInfo.Name, MyInfo.Trademark, My.Resources.ADIFeditLogo, MyInfo.Version, MyInfo.ReleaseDate, MyInfo.Copyright, MyInfo.Company, MyInfo.Author, MyInfo.Website, True, True)

        ' Restore previous window size/position.
        Me.Location = My.Settings.WindowPosition
        Me.Size = My.Settings.WindowSize

        Me.ResizeChildControls()

        ' Set title bar information.
        Me.FileNameText = NO_FILE
        Me.lblTitle.Text = "ADIF Editor by N0CALL (v" & MyInfo.Version & ")"
    End Sub
    Private Sub frmADIFedit_Resize(sender As Object, e As EventArgs) Handles MyBase.Resize
        Me.ResizeChildControls()
    End Sub
    Public Sub MoveForm_MouseDown(ByVal sender As Object, ByVal e As MouseEventArgs) Handles tsMain.MouseDown, pnlTitle.MouseDown, lblTitle.MouseDown
        If (e.Button = MouseButtons.Left) Then
            ' The title panel, its label and the tool strip act as a drag handle for the window.
            MoveForm = True
            MoveForm_MousePosition = e.Location
        End If
    End Sub

    Public Sub MoveForm_MouseMove(ByVal sender As Object, ByVal e As MouseEventArgs) Handles tsMain.MouseMove, pnlTitle.MouseMove, lblTitle.MouseMove
        ' e.Location is relative to the pressed control, which moves with the form. Adding the
        ' offset from the press point keeps that point under the cursor. Mouse capture keeps move
        ' events on the pressed control until the button is released.
        If (MoveForm) Then Me.Location += CType(e.Location - CType(MoveForm_MousePosition, Size), Size)
    End Sub

    Public Sub MoveForm_MouseUp(ByVal sender As Object, ByVal e As MouseEventArgs) Handles tsMain.MouseUp, pnlTitle.MouseUp, lblTitle.MouseUp
        If (e.Button = MouseButtons.Left) Then MoveForm = False
    End Sub
    Private Sub tsbtnAbout_Click(sender As Object, e As EventArgs) Handles tsbtnAbout.Click
        Dim TheAboutDialog As New AboutDonate(MyInfo.Name, MyInfo.Trademark, My.Resources.ADIFeditLogo, MyInfo.Version, MyInfo.ReleaseDate, MyInfo.Copyright, MyInfo.Company, MyInfo.Author, MyInfo.Website, False, False)
    End Sub
    Private Sub tsbtnDeleteSelected_Click(sender As Object, e As EventArgs) Handles tsbtnDeleteSelected.Click
        Try
            Dim ErrMsg As String = ""

            If (Not DeleteSelectedQSOs(ErrMsg)) Then Throw New ApplicationException(ErrMsg)

        Catch ex As Exception
            LogError(ex)
        End Try
    End Sub
    Private Sub tsbtnExit_Click(sender As Object, e As EventArgs) Handles tsbtnExit.Click
        Me.Close()
    End Sub
    Private Sub tsbtnHelp_Click(sender As Object, e As EventArgs) Handles tsbtnHelp.Click
        DisplayDocument(MyInfo.DataPath + MyInfo.Name + ".pdf", "program documentation")
    End Sub
    Private Sub tsbtnMaximize_Click(sender As Object, e As EventArgs) Handles tsbtnMaximize.Click
        Me.WindowState = FormWindowState.Maximized
    End Sub
    Private Sub tsbtnMinimize_Click(sender As Object, e As EventArgs) Handles tsbtnMinimize.Click
        Me.WindowState = FormWindowState.Minimized
    End Sub
    Private Sub tsbtnNormal_Click(sender As Object, e As EventArgs) Handles tsbtnNormal.Click
        Me.WindowState = FormWindowState.Normal
    End Sub
    Private Sub tsbtnOpen_Click(sender As Object, e As EventArgs) Handles tsbtnOpen.Click
        Try
            Dim ErrMsg As String = ""

            ' Reset standard dialog.
            dlgOpen.FileName = ""

            ' Set initial directory.
            If (String.IsNullOrEmpty(My.Settings.OpenPath) OrElse Not IO.Directory.Exists(My.Settings.OpenPath)) Then
                dlgOpen.InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments)
            Else
                dlgOpen.InitialDirectory = My.Settings.OpenPath
            End If

            ' Display dialog and get selected file.
            Dim Result As DialogResult = dlgOpen.ShowDialog
            ' Cancel leaves the current file, grid and settings unchanged.
            If (Result <> Windows.Forms.DialogResult.OK) Then Return
            Me.FileNameText = dlgOpen.FileName

            ' Save current path.
            My.Settings.OpenPath = IO.Path.GetDirectoryName(dlgOpen.FileName)

            ' Attempt to open file.
            If Not LoadADIF(dlgOpen.FileName, ErrMsg) Then Throw New ApplicationException(ErrMsg)

            ' Display header.
            Call DisplayHeader()

        Catch ex As Exception
            LogError(ex)
        End Try
    End Sub
    Private Sub tsbtnSaveAll_Click(sender As Object, e As EventArgs) Handles tsbtnSaveAll.Click
        Try
            Dim ErrMsg As String = ""

            ' Determine and set initial directory.
            If (String.IsNullOrEmpty(My.Settings.SavePath) OrElse Not IO.Directory.Exists(My.Settings.SavePath)) Then
                dlgSave.InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments)
            Else
                dlgSave.InitialDirectory = My.Settings.SavePath
            End If

            ' Set file name.
            dlgSave.FileName = IO.Path.GetFileName(dlgOpen.FileName)

            ' Get file to save.
            Dim Result As DialogResult = Me.dlgSave.ShowDialog
            If (Result <> Windows.Forms.DialogResult.OK) Then Return

            ' Save current path.
            My.Settings.SavePath = IO.Path.GetDirectoryName(Me.dlgSave.FileName)

            ' Save to new file.
            If Not SaveADIF(dlgSave.FileName, False, ErrMsg) Then Throw New ApplicationException(ErrMsg)

        Catch ex As Exception
            LogError(ex)
        End Try
    End Sub
    Private Sub btnSaveSelected_Click(sender As Object, e As EventArgs) Handles btnSaveSelected.Click
        Try
            Dim ErrMsg As String = ""

            ' Determine and set initial directory.
            If (String.IsNullOrEmpty(My.Settings.SavePath) OrElse Not IO.Directory.Exists(My.Settings.SavePath)) Then
                dlgSave.InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments)
            Else
                dlgSave.InitialDirectory = My.Settings.SavePath
            End If

            ' Set file name.
            dlgSave.FileName = IO.Path.GetFileName(dlgOpen.FileName)

            ' Get file to save.
            Dim Result As DialogResult = Me.dlgSave.ShowDialog
            If (Result = Windows.Forms.DialogResult.OK) Then
                ' Save current path.
                My.Settings.SavePath = IO.Path.GetDirectoryName(dlgSave.FileName)

                ' Save selected QSOs to file.
                If Not SaveADIF(dlgSave.FileName, True, ErrMsg) Then Throw New ApplicationException(ErrMsg)
            End If

            ' Clear selected rows.
            dgvQSOs.ClearSelection()

        Catch ex As Exception
            LogError(ex)
        End Try
    End Sub
    Private Sub dgvQSOs_MouseUp(sender As Object, e As MouseEventArgs) Handles dgvQSOs.MouseUp
        ' A right click restores date/time order after sorting by a column header. Fixed-width
        ' "YYYY-MM-DD" and "HH:MM:SS" strings sort chronologically as text. It does nothing before
        ' a file is loaded or when the loaded table lacks either column.
        If (e.Button = MouseButtons.Right) AndAlso Me.QSOview IsNot Nothing AndAlso Me.QSOview.Table.Columns.Contains("QSO_DATE") AndAlso Me.QSOview.Table.Columns.Contains("TIME_ON") Then
            ' Sort data view.
            Me.QSOview.Sort = "QSO_DATE, TIME_ON"
        End If
    End Sub
    Private Sub tabMain_Selected(sender As Object, e As TabControlEventArgs) Handles tabMain.Selected
        Me.ResizeChildControls()
        Me.tabMain.Refresh()
    End Sub
    Private Sub txtHeader_TextChanged(sender As Object, e As EventArgs) Handles txtHeader.TextChanged
        Me.SetHeaderColors()
    End Sub
    Private ReadOnly Property ErrorLogFileName As String
        Get
            Return Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments) & "\" & "ADIFEditErrorLog.txt"
        End Get
    End Property
    Private Property FileNameText As String
        Get
            Return Me.txtFile.Text
        End Get
        Set(value As String)
            If (String.IsNullOrEmpty(value) OrElse value = NO_FILE) Then
                Me.txtFile.Text = NO_FILE
                Me.txtFile.BackColor = Color.LemonChiffon
                Me.txtFile.ForeColor = Color.Red
                Me.txtFile.TextAlign = HorizontalAlignment.Center
            Else
                Me.txtFile.Text = value
                Me.txtFile.BackColor = Color.White
                Me.txtFile.ForeColor = Color.Black
                Me.txtFile.TextAlign = HorizontalAlignment.Left
            End If

            Me.SetHeaderColors()
        End Set
    End Property
    ''' <summary>
    ''' This rebuilds QSOdata from scratch, with one column per name in QSOfields.
    ''' </summary>
    Private Function CreateDataTable(Optional ByRef ErrMsg As String = "") As Boolean
        Try
            Dim Col As DataColumn

            ' Create data table.
            Me.QSOdata = New DataTable("QSOs")

            ' Create columns for each header on data table
            For Each HDR As String In Me.QSOfields
                ' Columns take the default String type. DataTable column names ignore case, so
                ' "CALL" and "call" from one file make Add throw and the load fails.
                Col = New DataColumn(HDR)
                Col.Caption = HDR
                Me.QSOdata.Columns.Add(Col)
            Next

            ' Save changes to table
            Me.QSOdata.AcceptChanges()

            ' Return success.
            Return True

        Catch ex As Exception
            ErrMsg = ex.Message
            Return False
        End Try
    End Function
    Private Function CanOpenFile(strFile As String) As CanOpenFileReturnCodes
        Try
            ' Determine if specified file exists.
            If (Not IO.File.Exists(strFile)) Then Return CanOpenFileReturnCodes.NotFound

            ' Determine if program is currently associated to file type.
            Dim buf As New Text.StringBuilder(255)
            ' FindExecutable returns a value above 32 when the file type has an associated
            ' program. Lower values are error codes and are reported as NoDefault.
            If (FindExecutable(strFile, Nothing, buf) < 32) Then Return CanOpenFileReturnCodes.NoDefault

            ' Return success
            Return CanOpenFileReturnCodes.NoError

        Catch ex As Exception
            ' Any exception here is reported as UnknownError rather than raised.
            Return CanOpenFileReturnCodes.UnknownError
        End Try
    End Function
    Private Function ConvertDate(_str As String) As String
        ' Convert date from 'YYYYMMDD' to 'YYYY-MM-DD' (or visa versa)
        If (Not String.IsNullOrEmpty(_str)) Then
            ' The insert at 6 comes before the one at 4 so the first insert does not shift the
            ' second position: "AAAABBCC" becomes "AAAA-BB-CC". A value containing any "-" has all
            ' dashes removed instead, so one function serves both load and save. A value shorter
            ' than 6 characters makes Insert throw, and the caller's Try turns that into a failed
            ' load.
            If InStr(_str, "-") = 0 Then
                _str = _str.Insert(6, "-")
                _str = _str.Insert(4, "-")
            Else
                _str = Replace(_str, "-", "")
            End If
        End If

        ' Return converted string
        Return _str
    End Function
    Private Function ConvertTime(_str As String) As String
        ' Convert time from 'HHMMSS' to 'HH:MM:SS' (or visa versa)
        If Not String.IsNullOrEmpty(_str) Then
            ' The same ordering applies here: "HHMMSS" becomes "HH:MM:SS". A four-character value
            ' becomes "HH:MM:", and save strips it back to four characters. Fewer than four
            ' characters makes Insert throw.
            If InStr(_str, ":") = 0 Then
                _str = _str.Insert(4, ":")
                _str = _str.Insert(2, ":")
            Else
                _str = Replace(_str, ":", "")
            End If
        End If

        ' Return converted string
        Return _str
    End Function
    Private Function DeleteSelectedQSOs(Optional ByRef ErrMsg As String = "") As Boolean
        Try
            ' Setup progress bar.
            Me.SetupProgressBar(dgvQSOs.SelectedRows.Count)
            ' Maximum is the selection count, so the running count below never exceeds it.
            Me.pnlProgress.Visible = True

            ' Delete selected rows
            Dim cnt As Integer = 0
            For Each r As DataGridViewRow In Me.dgvQSOs.SelectedRows
                cnt += 1
                Me.UpdateProgressBar("Deleting", cnt)
                CType(r.DataBoundItem, DataRowView).Delete()
                Me.pgQSOs.Refresh()
            Next

            ' Hide progress bar.
            Me.pnlProgress.Visible = False

            ' Return success
            Return True

        Catch ex As Exception
            ErrMsg = ex.Message
            Return False
        End Try
    End Function
    Private Sub DisplayDocument(strFileName As String, strDescription As String)
        ' OPEN SPECIFIED FILE IF EXISTS AND DISPLAY A MESSAGE IF IT DOES NOT
        Dim rtn As CanOpenFileReturnCodes = CanOpenFile(strFileName)
        If (rtn = CanOpenFileReturnCodes.NoError) Then
            Process.Start(strFileName)
        Else
            Dim strMsg As String = ""
            Select Case rtn
                Case CanOpenFileReturnCodes.NoDefault
                    ' No Default or Adobe Reader is not installed.
                    strMsg = "You must have Adobe Acrobat Reader or similar program installed in order to view the " & strDescription & "!"
                Case CanOpenFileReturnCodes.NotFound
                    ' Cannot find User Guide.
                    strMsg = "Cannot find the " & strDescription & "!"
                Case CanOpenFileReturnCodes.UnknownError
                    ' Unknown error.
                    strMsg = "An unknown error occurred while trying to view the " & strDescription & "!"
            End Select

            ' Display error message.
            MsgBox(strMsg, MsgBoxStyle.Exclamation, "Error Viewing the " & strDescription)
        End If
    End Sub
    Private Function DisplayHeader(Optional ByRef Errmsg As String = "") As Boolean
        Try
            ' Display header text.
            Me.txtHeader.Text = Me.HeaderText

            ' Set header color based on whether file has a header.
            If (Me.HeaderText = NO_HEADER) Then
                Me.txtHeader.BackColor = Color.LemonChiffon
                Me.txtHeader.ForeColor = Color.Red
                Me.txtHeader.TextAlign = HorizontalAlignment.Center
            Else
                Me.txtHeader.BackColor = Color.White
                Me.txtHeader.ForeColor = Color.Black
                Me.txtHeader.TextAlign = HorizontalAlignment.Left
            End If

            ' Return success.
            Return True

        Catch ex As Exception
            Errmsg = ex.Message
            Return False
        End Try
    End Function
    Private Function GetQSOfields(_qsos As List(Of String), Optional ByRef Errmsg As String = "") As Boolean
        Try
            Dim FName As String
            Dim Stpos As Integer
            Dim Endpos As Integer
            Dim QSOtemp As String

            ' Reset header list.
            Me.QSOfields = New List(Of String)

            ' Loop thru QSO data and create list of all fields used.
            For Each QSO As String In _qsos
                QSOtemp = QSO
                While InStr(QSOtemp, "<") > 0
                    Stpos = InStr(QSOtemp, "<") + 1
                    Endpos = InStr(Stpos, QSOtemp, ":")
                    FName = Mid(QSOtemp, Stpos, Endpos - Stpos)
                    If (Not Me.QSOfields.Contains(FName)) Then Me.QSOfields.Add(FName)
                    QSOtemp = Mid(QSOtemp, Endpos + 1)
                End While
            Next

            ' Return success.
            Return True

        Catch ex As Exception
            Errmsg = ex.Message
            Return False
        End Try
    End Function
    ''' <summary>
    ''' GetQSOfields must run before QSOsToDataTable because the table's columns come from the field
    ''' list.
    ''' </summary>
    Private Function LoadADIF(_file As String, Optional ByRef ErrMsg As String = "") As Boolean
        Try
            Dim tmpQSOs() As String
            Dim stpos As Integer

            ' Read entire file.
            Me.FileText = IO.File.ReadAllText(_file)

            ' Separate header from body (if exists). Tags ignore case, so "<eoh>" ends a header
            ' as "<EOH>" does.
            Me.FileText = Replace(Me.FileText, EOH, EOH, 1, -1, CompareMethod.Text)
            If (Strings.Left(Me.FileText, 1) <> "<") And (InStr(Me.FileText, EOH) > 0) Then
                Dim tmp() As String = Split(Me.FileText, EOH)
                Me.HeaderText = tmp(0)
                Me.QSOtext = tmp(1)

                stpos = InStr(Me.QSOtext, "<")
                If stpos > 0 Then
                    ' HdrSep keeps whatever sits between "<EOH>" and the first tag, such as a line
                    ' break, and the body is cut so it starts at a tag.
                    Me.HdrSep = Mid(Me.QSOtext, 1, stpos - 1)
                    Me.QSOtext = Mid(Me.QSOtext, stpos)
                End If

                ' Header line endings become CRLF when the header uses only LF or only CR, so the
                ' multiline TextBox breaks its lines. A header already mixing both is left as it
                ' is.
                If InStr(Me.HeaderText, vbCr) = 0 And InStr(Me.HeaderText, vbLf) > 0 Then
                    Me.HeaderText = Replace(Me.HeaderText, vbLf, vbCrLf)
                ElseIf InStr(Me.HeaderText, vbCr) > 0 And InStr(Me.HeaderText, vbLf) = 0 Then
                    Me.HeaderText = Replace(Me.HeaderText, vbCr, vbCrLf)
                End If
            Else
                Me.HeaderText = NO_HEADER
                Me.QSOtext = Me.FileText
            End If

            ' Split QSOs.
            Me.QSOtext = Replace(Me.QSOtext, EOR, EOR, 1, -1, CompareMethod.Text)
            ' All line breaks are removed from the body, so a record spread over several lines
            ' becomes one string.
            Me.QSOtext = Replace(Me.QSOtext, vbCrLf, "")
            Me.QSOtext = Replace(Me.QSOtext, vbCr, "")
            Me.QSOtext = Replace(Me.QSOtext, vbLf, "")
            tmpQSOs = Split(Me.QSOtext, EOR)
            Select Case tmpQSOs.Length
                Case 0
                    Me.QSOtext = ""
                Case 1
                Case Else
                    ' The text before the first "<" of the second record becomes the record
                    ' separator, and each copy of it that follows an "<EOR>" is removed. Example:
                    ' "<CALL:4>AAAA<EOR> <CALL:4>BBBB<EOR>" gives a separator of one space. It is
                    ' set only when at least one character precedes that tag.
                    stpos = InStr(tmpQSOs(1), "<")
                    If (stpos > 1) Then
                        Me.QSOsep = Mid(tmpQSOs(1), 1, stpos - 1)
                        Me.QSOtext = Replace(Me.QSOtext, EOR & Me.QSOsep, EOR)
                    End If
            End Select

            ' Add QSOs to list.
            Me.QSOs = New List(Of String)
            Me.QSOs.AddRange(Split(Me.QSOtext, EOR))
            ' A trailing "<EOR>" leaves an empty last piece. Blank pieces are dropped, so
            ' "A<EOR>B<EOR>" yields two records, not three.
            Me.QSOs.RemoveAll(Function(str As String) String.IsNullOrEmpty(Trim(str)))

            ' Get list of QSO fields.
            If Not Me.GetQSOfields(Me.QSOs, ErrMsg) Then Throw New ApplicationException(ErrMsg)

            ' Populate data table.
            If Not Me.QSOsToDataTable(ErrMsg) Then Throw New ApplicationException(ErrMsg)

            ' Assign data view to data grid.
            Me.dgvQSOs.DataSource = Me.QSOview

            ' Return success.
            Return True

        Catch ex As Exception
            ErrMsg = ex.Message

            ' Return failure.
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Every call ends by closing the form, so any logged error, including a failed open or delete,
    ''' exits the program after the message. If the log file cannot be written, a fallback message
    ''' shows that failure instead.
    ''' </summary>
    Public Sub LogError(X As Exception)
        ' Log an error message to the 'ADIFEditErrorLog.txt' file, display a message and exit program.
        Try
            ' Format "u" gives a universal sortable stamp ending in "Z". The dash line below
            ' matches its length.
            Dim TimeStamp As String = "***** " & Format(Date.UtcNow, "u") & " *****"
            Dim ExceptionString As String = TimeStamp & vbCrLf & StrDup(TimeStamp.Length, "-") & vbCrLf & X.ToString & vbCrLf & vbCrLf

            ' Append text to log file.
            IO.File.AppendAllText(ErrorLogFileName, ExceptionString)

            ' Display error message.
            MsgBox("An error has occurred:  " & X.Message & vbCrLf & vbCrLf & "Error information has been written to a file named '" & IO.Path.GetFileName(ErrorLogFileName) & "' in your 'MyDocuments' folder." & vbCrLf & vbCrLf & "E-mail this file to 'support@hamlogsoftware.example'.", MsgBoxStyle.Critical, "FATAL ERROR")

        Catch ex As Exception
            ' Log error.
            MsgBox(Format(Now(), "u") & " -- " & ex.ToString & vbCrLf & vbCrLf & ex.StackTrace, MsgBoxStyle.Critical, "LOG ERROR FAILURE!")
        End Try

        ' Exit program.
        Me.Close()
    End Sub
    Private Function QSOtoDataRow(qso As String, ByRef dr As DataRow, Optional ByRef Errmsg As String = "") As Boolean
        Try
            ' Populate data row from QSO string.
            Dim fld As String
            Dim stpos As Integer
            Dim value As String
            Dim endpos As Integer

            ' Create new data row.
            dr = Me.QSOdata.NewRow

            ' Loop thru list of every possible field and
            ' update data row if field appears in QSO string.
            For Each fld In Me.QSOfields
                ' Check if QSO contains the current field.
                stpos = InStr(qso, "<" & fld & ":")
                ' The colon in the search keeps a field such as CALL from matching a CALLSIGN tag.
                ' Only the first occurrence in the record is read. A field absent from the record
                ' leaves its cell DBNull.
                If stpos > 0 Then
                    ' Get beginning position of field value.
                    stpos = InStr(stpos, qso, ">") + 1

                    ' Get ending position of field value and make sure it exists.
                    If stpos > 0 Then
                        ' The value runs to the next "<" or to the end of the record, and the
                        ' declared length in the tag is not used. Example:
                        ' "<CALL:4>AAAA<BAND:3>20M" gives CALL = "AAAA".
                        endpos = InStr(stpos, qso, "<")
                        If endpos = 0 Then
                            value = Mid(qso, stpos)
                        Else
                            value = Mid(qso, stpos, endpos - stpos)
                        End If

                        ' Convert date and/or time.
                        If InStr(fld.ToUpper, "DATE") > 0 Then value = Me.ConvertDate(value)
                        If InStr(fld.ToUpper, "TIME") > 0 Then value = Me.ConvertTime(value)

                        ' Populate data row for current field.
                        dr(fld) = value
                    End If
                End If
            Next

            ' Return success.
            Return True

        Catch ex As Exception
            Errmsg = ex.Message
            Return False
        End Try
    End Function
    Private Function QSOtoString(row As DataGridViewRow, ByRef QSOstring As String, Optional ByRef Errmsg As String = "") As Boolean
        Try
            QSOstring = ""

            ' Convert current row to QSO string.
            Dim fld As String
            Dim val As String
            Dim Length As Integer

            ' Create record.
            For idx As Integer = 0 To Me.dgvQSOs.Columns.Count - 1
                ' Get field name.
                fld = Me.dgvQSOs.Columns(idx).Name

                ' Get field value.
                If IsDBNull(row.Cells(idx).Value) Then
                    ' Every grid column is written in grid column order, with the column name as
                    ' the field name. An empty or DBNull cell is written as a tag of length 0.
                    val = ""
                ElseIf String.IsNullOrEmpty(CStr(row.Cells(idx).Value)) Then
                    val = ""
                Else
                    val = CStr(row.Cells(idx).Value)
                End If

                ' Convert date and/or time.
                If InStr(fld.ToUpper, "DATE") > 0 Then val = Me.ConvertDate(val)
                ' The length written is that of the converted value. For example, "HH:MM:SS" is
                ' saved as "<TIME_ON:6>HHMMSS".
                If InStr(fld.ToUpper, "TIME") > 0 Then val = Me.ConvertTime(val)

                ' Get length of current value.
                Length = val.Length

                ' Create QSO string for current field.
                QSOstring = QSOstring & "<" & fld & ":" & Length.ToString & ">" & val
            Next

            ' Append 'EOR' to record.
            QSOstring = QSOstring & EOR & vbCrLf

            ' Return success
            Return True

        Catch ex As Exception
            Errmsg = ex.Message
            Return False
        End Try
    End Function
    Private Function QSOsToDataTable(Optional ByRef ErrMsg As String = "") As Boolean
        Try
            Dim dr As DataRow = Nothing
            ' The default sort is set only when both QSO_DATE and TIME_ON exist. Otherwise the
            ' view keeps file order.
            Dim sort As String = ""

            ' Create empty data table.
            If Not Me.CreateDataTable(ErrMsg) Then Throw New ApplicationException(ErrMsg)

            ' Populate data table with QSOs.
            For Each QSO As String In Me.QSOs
                ' Convert current QSO to data row.
                If Not Me.QSOtoDataRow(QSO, dr, ErrMsg) Then Throw New ApplicationException(ErrMsg)

                ' Add data row to data table.
                Me.QSOdata.Rows.Add(dr)
            Next

            ' Setup sort sequence.
            If Me.QSOdata.Columns.Contains("QSO_DATE") AndAlso Me.QSOdata.Columns.Contains("TIME_ON") Then sort = "QSO_DATE, TIME_ON"

            ' Create data view for new data table.
            Me.QSOview = New DataView(Me.QSOdata, "", sort, DataViewRowState.CurrentRows)

            ' Return success.
            Return True

        Catch ex As Exception
            ErrMsg = ex.Message

            ' Return failure.
            Return False
        End Try
    End Function
    Private Sub ResizeChildControls()
        ' The space below txtFile goes to the tab control, and the tab control's Left is used as
        ' the margin at each side and below. With the designer layout (client 577×279, txtFile
        ' bottom 109, tab Left 16), the tab control is 545×138 and the file box is 545 wide.
        Dim Size As New Size(Me.ClientSize.Width, Me.ClientSize.Height - Me.txtFile.Bottom)

        Me.txtFile.Width = Size.Width - 2 * Me.txtFile.Left
        Me.tabMain.Size = New Size(Size.Width - 2 * Me.tabMain.Left, Size.Height - 2 * Me.tabMain.Left)

    End Sub
    ''' <summary>
    ''' The file is rebuilt from grid rows, so deleted rows are left out and the grid's current sort
    ''' order is kept.
    ''' </summary>
    Private Function SaveADIF(_file As String, SelectedOnly As Boolean, Optional ByRef Errmsg As String = "") As Boolean
        Try
            Dim QSOtext As String = ""
            Dim cnt As Integer = 0

            ' Convert data view to text.
            Me.QSOs = New List(Of String)
            If SelectedOnly Then
                ' Save SELECTED QSOs.

                ' Setup progress bar.
                Me.SetupProgressBar(Me.dgvQSOs.SelectedRows.Count)
                Me.pnlProgress.Visible = True

                ' Loop through selected rows in grid and add to QSOs list.
                For Each r As DataGridViewRow In Me.dgvQSOs.SelectedRows
                    cnt = cnt + 1
                    Me.UpdateProgressBar("Saving", cnt)
                    If Not Me.QSOtoString(r, QSOtext, Errmsg) Then Throw New ApplicationException(Errmsg)
                    Me.QSOs.Add(QSOtext)
                Next
            Else
                ' Save ALL QSOs.

                ' Setup progress bar.
                Me.SetupProgressBar(Me.dgvQSOs.Rows.Count)
                Me.pnlProgress.Visible = True

                ' Loop through every row and add to QSOs list.
                For Each r As DataGridViewRow In Me.dgvQSOs.Rows
                    cnt = cnt + 1
                    Me.UpdateProgressBar("Saving", cnt)
                    If Not Me.QSOtoString(r, QSOtext, Errmsg) Then Throw New ApplicationException(Errmsg)
                    Me.QSOs.Add(QSOtext)
                Next
            End If

            ' Hide progress bar.
            Me.pnlProgress.Visible = False

            ' Create new ADIF text including header.
            ' Each record already ends with "<EOR>" and CRLF, so joining with a space makes every
            ' record after the first start with one space.
            QSOtext = Join(Me.QSOs.ToArray, " ")
            ' The header written is HeaderText as read at load, not the text in txtHeader,
            ' followed by "<EOH>" and CRLF. It is left out when the file had no header.
            If Not String.IsNullOrEmpty(Me.HeaderText) AndAlso Me.HeaderText <> NO_HEADER Then QSOtext = Me.HeaderText & EOH & vbCrLf & QSOtext

            ' Save text to new filename.
            IO.File.WriteAllText(_file, QSOtext)

            ' Return success
            Return True

        Catch ex As Exception
            Errmsg = ex.Message
            Return False
        End Try
    End Function
    Private Sub SetHeaderColors()
        If (Me.txtHeader.Text = NO_HEADER) Then
            Me.txtHeader.BackColor = Color.LemonChiffon
            Me.txtHeader.ForeColor = Color.Red
            Me.txtHeader.TextAlign = HorizontalAlignment.Center

        Else
            Me.txtHeader.BackColor = Color.White
            Me.txtHeader.ForeColor = Color.Black
            Me.txtHeader.TextAlign = HorizontalAlignment.Left
        End If
        Me.txtHeader.Refresh()
    End Sub
    Private Sub SetupProgressBar(_max As Integer)
        ' Center progress bar and place it on the QSOs screen.
        Dim wdth As Integer = Me.pgQSOs.Width
        Dim hgt As Integer = Me.pgQSOs.Height
        ' This centres the panel on the QSOs page. With the designer sizes, (536 − 303) / 2 =
        ' 116.5 and (119 − 58) / 2 = 30.5. CInt rounds halves to even, giving 116 and 30.
        Dim PosLeft As Integer = CInt((wdth / 2) - (Me.pnlProgress.Width / 2))
        Dim PosTop As Integer = CInt((hgt / 2) - (Me.pnlProgress.Height / 2))
        Me.pnlProgress.Location = New Point(PosLeft, PosTop)

        ' Set maximum value and reset current value.
        Me.pbProgress.Maximum = _max
        Me.pbProgress.Value = 0
    End Sub
    Private Sub UpdateProgressBar(_action As String, _val As Integer)
        ' Update progress bar with current action and value.
        Me.pbProgress.Value = _val
        ' The format "#,###" shows 1234 as "1,234" and shows 0 as an empty string.
        Me.lblProgress.Text = _action & " QSO #" & Me.pbProgress.Value.ToString("#,###") & " of " & Me.pbProgress.Maximum.ToString("#,###")
        ' Refresh repaints at once because the loops run on the UI thread without pumping
        ' messages. The 5 ms sleep adds about 5 seconds per 1,000 rows.
        Me.pnlProgress.Refresh()
        Threading.Thread.Sleep(5)
    End Sub

End Class
