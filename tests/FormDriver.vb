Imports System.Reflection

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Starts the main form as the program does and reaches its controls and private methods.
''' </summary>
Module FormDriver
    Function StartForm() As frmADIFedit
        Dim Form As New frmADIFedit()
        Form.Show()
        Application.DoEvents()
        Return Form
    End Function
    Sub CloseSplash()
        For Each Splash As AboutDonate In Application.OpenForms.OfType(Of AboutDonate)().ToList()
            Splash.Close()
        Next
    End Sub
    Function Find(Of T As Control)(Form As Form, Name As String) As T
        Return CType(Form.Controls.Find(Name, True)(0), T)
    End Function
    Sub ClickToolButton(Form As frmADIFedit, Name As String)
        Find(Of ToolStrip)(Form, "tsMain").Items(Name).PerformClick()
    End Sub
    ''' <summary>
    ''' Runs Start, answering each modal form it opens: a file dialog takes FileName and its accept
    ''' button, and any other, such as a message box, is closed.
    ''' </summary>
    Sub Answer(Start As Action, Optional FileName As String = "")
        Dim Answerer As New Timer With {.Interval = 100}
        AddHandler Answerer.Tick,
            Sub()
                For Each Modal As Form In Application.OpenForms.Cast(Of Form)().Where(Function(F) F.Modal).ToList()
                    Dim NameBox As ComboBox = Modal.Controls.OfType(Of ComboBox)().FirstOrDefault(Function(C) C.DropDownStyle = ComboBoxStyle.DropDown)
                    If NameBox Is Nothing Then
                        Modal.Close()
                    Else
                        NameBox.Text = FileName
                        CType(Modal.AcceptButton, Button).PerformClick()
                    End If
                Next
            End Sub
        Answerer.Start()
        Start()
        Answerer.Dispose()
    End Sub
    ''' <summary>
    ''' Calls a private method of the form; ByRef arguments come back in Args.
    ''' </summary>
    Function CallPrivate(Form As frmADIFedit, Name As String, ParamArray Args() As Object) As Object
        Return GetType(frmADIFedit).GetMethod(Name, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(Form, Args)
    End Function
End Module
