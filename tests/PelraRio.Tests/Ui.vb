
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Runs test code on one WinForms thread over the tests' own database (this folder's
''' clinic.config, copied beside the tests in place of the program's), and answers the message
''' boxes the program opens (recording their texts).
''' </summary>
Public Module Ui
    Private host As Form
    ' The texts of the message boxes answered during the last Run.
    Public Boxes As New List(Of String)
    ' The answers to give, in order; a box beyond them is answered No.
    Public Answers As New Queue(Of DialogResult)
    ' An exception a form's event handler threw (Mono hands it to Application.ThreadException).
    Private thrown As Exception
    ' The message boxes answered during the last Run, with their answers.
    Private answered As New Dictionary(Of Form, DialogResult)

    Public Sub Run(ByVal action As Action)
        If host Is Nothing Then Start()
        Dim failure As Exception = Nothing
        Boxes.Clear()
        thrown = Nothing
        answered.Clear()
        host.Invoke(Sub()
                        Dim answerer As New System.Windows.Forms.Timer With {.Interval = 100}
                        AddHandler answerer.Tick, AddressOf AnswerBox
                        answerer.Start()
                        ' Each test starts with no form of the program open.
                        For Each f As Form In System.Windows.Forms.Application.OpenForms.Cast(Of Form).ToList
                            If f IsNot host Then f.Close()
                        Next
                        Try
                            action()
                        Catch ex As Exception
                            failure = ex
                        Finally
                            answerer.Stop()
                            Answers.Clear()
                        End Try
                    End Sub)
        If failure Is Nothing Then failure = thrown
        If failure IsNot Nothing Then Throw New Exception(failure.Message, failure)
    End Sub

    Private Sub Start()
        Dim ready As New System.Threading.ManualResetEvent(False)
        Dim uiThread As New System.Threading.Thread(Sub()
                                     System.Windows.Forms.Application.SetUnhandledExceptionMode(UnhandledExceptionMode.ThrowException)
                                     AddHandler System.Windows.Forms.Application.ThreadException, Sub(s, e) thrown = If(thrown, e.Exception)
                                     host = New Form
                                     Dim handle = host.Handle
                                     MainModule.ConnectClinic()
                                     ready.Set()
                                     System.Windows.Forms.Application.Run()
                                 End Sub)
        uiThread.SetApartmentState(System.Threading.ApartmentState.STA)
        uiThread.IsBackground = True
        uiThread.Start()
        ready.WaitOne()
    End Sub

    Private Sub AnswerBox(ByVal sender As Object, ByVal e As EventArgs)
        For Each box As Form In System.Windows.Forms.Application.OpenForms.Cast(Of Form).ToList
            If box.GetType.Name = "MessageBoxForm" Then
                If Not answered.ContainsKey(box) Then
                    Dim text = box.GetType.GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
                    Boxes.Add(If(text Is Nothing, box.Text, CStr(text.GetValue(box))))
                    answered(box) = If(Answers.Count > 0, Answers.Dequeue, DialogResult.No)
                End If
                Answer(box, answered(box))
            End If
        Next
    End Sub

    ' Gives a modal box its answer; set anew on every tick, since a value set before the box's
    ' loop started is not taken again unless it changes.
    Public Sub Answer(ByVal box As Form, ByVal result As DialogResult)
        box.DialogResult = DialogResult.None
        box.DialogResult = result
    End Sub

    ''' <summary>
    ''' Clicks a menu item as the user does (Mono's PerformClick skips a menu item's Click).
    ''' </summary>
    Public Sub ClickMenu(ByVal item As ToolStripItem)
        GetType(ToolStripItem).GetMethod("OnClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(item, {EventArgs.Empty})
    End Sub

    ' Runs the action on a machine whose culture is the name (day-first dates, comma decimals for de-DE).
    Public Sub InCulture(ByVal name As String, ByVal action As Action)
        Dim before = Threading.Thread.CurrentThread.CurrentCulture
        Try
            Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo(name)
            action()
        Finally
            Threading.Thread.CurrentThread.CurrentCulture = before
        End Try
    End Sub

    ''' <summary>
    ''' Runs SQL on the tests' database, values as parameters.
    ''' </summary>
    Public Function Exec(ByVal query As String, ParamArray values() As Object) As Integer
        Exec = Prepared(query, values).ExecuteNonQuery
        MainModule.cmd.Parameters.Clear()
    End Function

    Public Function Scalar(ByVal query As String, ParamArray values() As Object) As Object
        Scalar = Prepared(query, values).ExecuteScalar
        MainModule.cmd.Parameters.Clear()
    End Function

    ' The program's command with the query and its values, each under its own name.
    Private Function Prepared(ByVal query As String, ByVal values() As Object) As Jet.JetCommand
        MainModule.State()
        MainModule.cmd.Parameters.Clear()
        For i As Integer = 0 To values.Length - 1
            MainModule.cmd.Parameters.AddWithValue("@v" & i, values(i))
        Next
        MainModule.cmd.CommandText = query
        Return MainModule.cmd
    End Function

    ''' <summary>
    ''' Empties the tables a test uses, ids starting again from 1.
    ''' </summary>
    Public Sub Reset(ParamArray tables() As String)
        For Each t In tables
            Exec("truncate table " & t)
        Next
    End Sub
End Module
