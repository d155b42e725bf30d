Imports System.Collections.Concurrent
Imports System.Threading

''' <summary>
''' Runs the program's code on one STA thread for the whole test run, as its own UI thread would:
''' the default form instances (Form1, frmWizard ...) belong to that thread. A WinForms timer on
''' that thread answers the modal dialogs that the code opens and records their texts.
''' </summary>
Friend Module UiThread
    ''' <summary>The program's default form instances, as its own code sees them.</summary>
    Public ReadOnly Property Forms As Create_image_of_image_list.My.MyProject.MyForms
        Get
            Return Create_image_of_image_list.My.MyProject.Forms
        End Get
    End Property

    Private ReadOnly Work As New BlockingCollection(Of Action)
    Private Worker As Thread

    ''' <summary>Texts of the message boxes answered during the last Run.</summary>
    Public Shown As New List(Of String)

    ''' <summary>
    ''' What to do with each modal dialog, in order: a DialogResult closes a message box with it;
    ''' an Action(Of Form) handles a form shown modally (and must close it).
    ''' </summary>
    Private Answers As New Queue(Of Object)
    ''' <summary>Forms whose action is still running.</summary>
    Private ReadOnly Busy As New HashSet(Of Form)
    Private ActionFailure As Exception

    Public Sub Run(body As Action, ParamArray answersInOrder As Object())
        If Worker Is Nothing Then
            Worker = New Thread(Sub()
                                    For Each a In Work.GetConsumingEnumerable()
                                        a()
                                    Next
                                End Sub)
            Worker.SetApartmentState(ApartmentState.STA)
            Worker.IsBackground = True
            Worker.Start()
        End If
        Dim failure As Exception = Nothing
        Using done As New ManualResetEventSlim(False)
            Work.Add(Sub()
                         Shown.Clear()
                         Answers = New Queue(Of Object)(answersInOrder)
                         ActionFailure = Nothing
                         Using t As New System.Windows.Forms.Timer With {.Interval = 50}
                             AddHandler t.Tick, AddressOf Answer_Tick
                             t.Start()
                             Try
                                 body()
                                 Application.DoEvents()
                             Catch ex As Exception
                                 failure = ex
                             End Try
                             t.Stop()
                             If ActionFailure IsNot Nothing Then failure = ActionFailure
                         End Using
                         done.Set()
                     End Sub)
            If Not done.Wait(TimeSpan.FromSeconds(Val(If(Environment.GetEnvironmentVariable("UI_TIMEOUT_SECONDS"), "180")))) Then Throw New TimeoutException("the program's thread did not come back")
        End Using
        If failure IsNot Nothing Then Throw New Exception("on the program's thread", failure)
    End Sub

    Private Sub Answer_Tick(sender As Object, e As EventArgs)
        For Each f As Form In Application.OpenForms.OfType(Of Form).Reverse.ToArray
            ' frmPDFConvert is a progress window: it converts and closes by itself.
            If Not f.Visible OrElse Not f.Modal OrElse Busy.Contains(f) OrElse TypeOf f Is frmPDFConvert Then Continue For
            If f.GetType.Name = "MessageBoxForm" Then
                Shown.Add(Message_Text(f))
                Dim result As DialogResult = DialogResult.OK
                If Answers.Count > 0 AndAlso TypeOf Answers.Peek Is DialogResult Then result = CType(Answers.Dequeue, DialogResult)
                f.DialogResult = result
                f.Close()
            ElseIf Answers.Count > 0 AndAlso TypeOf Answers.Peek Is Action(Of Form) Then
                ' Run from the form's own message loop, so that a dialog the action opens is
                ' answered by a later tick.
                Dim act = CType(Answers.Dequeue, Action(Of Form))
                Busy.Add(f)
                f.BeginInvoke(Sub()
                                  Try
                                      act(f)
                                  Catch ex As Exception
                                      ' A failed check closes the dialog, so the run comes back.
                                      If ActionFailure Is Nothing Then ActionFailure = ex
                                      f.Close()
                                  End Try
                                  Busy.Remove(f)
                              End Sub)
            Else
                f.DialogResult = DialogResult.Cancel
                f.Close()
            End If
            Exit For
        Next
    End Sub

    ''' <summary>
    ''' Answers a file or folder dialog as a user would: the name typed into its file name box (a
    ''' folder dialog has none and takes the folder it opened at), then its Open, Save or OK button.
    ''' </summary>
    Public Function Choose_In_Dialog(Optional name As String = "") As Action(Of Form)
        Return Sub(f)
                   For Each box In All_Controls(f).OfType(Of ComboBox).Where(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown)
                       box.Text = name
                   Next
                   All_Controls(f).OfType(Of Button).First(Function(b) {"Open", "Save", "OK"}.Contains(b.Text.Replace("&", ""))).PerformClick()
               End Sub
    End Function

    Private Function All_Controls(c As Control) As IEnumerable(Of Control)
        Return c.Controls.OfType(Of Control).SelectMany(Function(x) {x}.Concat(All_Controls(x)))
    End Function

    ''' <summary>Mono's message box keeps its text in a private field.</summary>
    Private Function Message_Text(f As Form) As String
        For Each fi In f.GetType.GetFields(Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic)
            If fi.FieldType Is GetType(String) AndAlso fi.Name.ToLower.Contains("text") Then Return CStr(fi.GetValue(f))
        Next
        Return f.Text
    End Function
End Module
