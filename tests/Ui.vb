Imports System.Collections.Concurrent
Imports System.Reflection
Imports System.Runtime.ExceptionServices
Imports System.Threading

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Runs each test on one UI thread, in a fresh folder with a copy of the shipped Invoicing.db and
''' templates, and answers the modal windows that the program opens, in the order expected.
''' </summary>
Public Class Ui
    Private Shared ReadOnly Work As New BlockingCollection(Of Action)
    Private Shared ReadOnly Pending As New Queue(Of KeyValuePair(Of Func(Of Form, Boolean), Action(Of Form)))
    Private Shared WithEvents Ticker As Windows.Forms.Timer
    ''' <summary>Texts of the message boxes answered in this test.</summary>
    Public Shared ReadOnly Messages As New List(Of String)
    Public Shared Folder As String
    Private Shared Failure As Exception

    Shared Sub New()
        Dim t As New Thread(Sub()
                                For Each a As Action In Work.GetConsumingEnumerable()
                                    a()
                                Next
                            End Sub)
        t.IsBackground = True
        t.SetApartmentState(ApartmentState.STA)
        t.Start()
    End Sub

    Public Shared Sub Run(body As Action)
        Dim err As Exception = Nothing
        Using done As New ManualResetEventSlim
            Work.Add(Sub()
                         Try
                             Start()
                             body()
                             If Failure IsNot Nothing Then Throw Failure
                             Assert.True(Pending.Count = 0, "a window that the test expected did not open")
                         Catch ex As Exception
                             err = If(Failure, ex)
                         Finally
                             Finish()
                             done.Set()
                         End Try
                     End Sub)
            done.Wait()
        End Using
        If err IsNot Nothing Then ExceptionDispatchInfo.Capture(err).Throw()
    End Sub

    Private Shared Sub Start()
        Pending.Clear()
        Failure = Nothing
        Messages.Clear()
        Folder = Path.Combine(Path.GetTempPath(), "invoicing-" & Guid.NewGuid.ToString("N"))
        Directory.CreateDirectory(Folder)
        For Each f In {"Invoicing.db", "SeikyuTemp.xlsx", "NouhinTemp.xlsx", "Sum_Temp.xlsx"}
            File.Copy(Path.Combine(Path.GetDirectoryName(GetType(Ui).Assembly.Location), f), Path.Combine(Folder, f))
        Next
        Environment.CurrentDirectory = Folder
        Assert.True(dbCommon.dbOpen())
        If Ticker Is Nothing Then Ticker = New Windows.Forms.Timer With {.Interval = 30}
        Ticker.Start()
    End Sub

    Private Shared Sub Finish()
        If Ticker IsNot Nothing Then Ticker.Stop()
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
            f.Dispose()
        Next
        If dbCommon.objConnect IsNot Nothing Then dbCommon.dbClose()
    End Sub

    ''' <summary>When a window that matches opens, answer it with the action.</summary>
    Public Shared Sub Expect(match As Func(Of Form, Boolean), answer As Action(Of Form))
        Pending.Enqueue(New KeyValuePair(Of Func(Of Form, Boolean), Action(Of Form))(match, answer))
    End Sub

    Public Shared Sub Expect(Of T As Form)(answer As Action(Of T))
        Expect(Function(f) TypeOf f Is T, Sub(f) answer(DirectCast(f, T)))
    End Sub

    ''' <summary>Answers the next message box with the button of that result.</summary>
    Public Shared Sub Answer(result As DialogResult)
        Expect(Function(f) f.GetType.Name = "MessageBoxForm",
               Sub(f)
                   Messages.Add(CStr(Field(f, "msgbox_text")))
                   DirectCast(Field(f, "buttons"), Button()).First(Function(b) b IsNot Nothing AndAlso b.Text.Replace("&", "") = result.ToString).PerformClick()
               End Sub)
    End Sub

    ''' <summary>Types a file name into the next file dialog and presses its save or open button.</summary>
    Public Shared Sub AnswerFile(fileName As String)
        Expect(Function(f) f.GetType.Name = "DialogForm",
               Sub(f)
                   Dim dialog As Object = Field(f, "owner")
                   DirectCast(Field(dialog, "fileNameComboBox"), ComboBox).Text = fileName
                   DirectCast(Field(dialog, "openSaveButton"), Button).PerformClick()
               End Sub)
    End Sub

    ' A failed answer, or a message box that no answer expects, closes that window and fails the
    ' test at its end, so that nothing waits for ever.
    Private Shared Sub Ticker_Tick(sender As Object, e As EventArgs) Handles Ticker.Tick
        For Each form As Form In Application.OpenForms.Cast(Of Form).Where(Function(f) f.Visible).Reverse().ToList()
            If Pending.Count > 0 AndAlso Pending.Peek().Key(form) Then
                ' Mono fires no timer again while its tick runs, so windows that the answer opens
                ' are answered by a timer of their own.
                Dim outer = Ticker
                Ticker = New Windows.Forms.Timer With {.Interval = 30}
                Ticker.Start()
                Try
                    Pending.Dequeue().Value.Invoke(form)
                Catch ex As Exception
                    If Failure Is Nothing Then Failure = ex
                    form.Close()
                Finally
                    Ticker.Dispose()
                    Ticker = outer
                End Try
                Return
            ElseIf form.GetType.Name = "MessageBoxForm" Then
                If Failure Is Nothing Then Failure = New Exception("unexpected message: " & CStr(Field(form, "msgbox_text")))
                form.Close()
                Return
            End If
        Next
    End Sub

    Private Shared Function Field(target As Object, name As String) As Object
        Dim t As Type = target.GetType
        Do Until t.GetField(name, BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public) IsNot Nothing
            t = t.BaseType
        Loop
        Return t.GetField(name, BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public).GetValue(target)
    End Function

    ''' <summary>The control of that name on the form, as a user sees it.</summary>
    Public Shared Function Find(Of T As Control)(form As Control, name As String) As T
        Return DirectCast(form.Controls.Find(name, True).Single(), T)
    End Function

    Public Shared Sub Click(form As Control, name As String)
        Find(Of Button)(form, name).PerformClick()
    End Sub

    ''' <summary>A key on the form's focused control, seen first by the form as its KeyPreview lets it.</summary>
    Public Shared Sub Press(form As Form, focused As Control, key As Keys)
        form.ActiveControl = focused
        GetType(Control).GetMethod("OnKeyDown", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(form, {New KeyEventArgs(key)})
    End Sub

    ''' <summary>A key on the grid while it has the focus and no cell is in edit.</summary>
    Public Shared Sub GridKey(grid As DataGridView, key As Keys)
        GetType(DataGridView).GetMethod("ProcessDataGridViewKey", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(grid, {New KeyEventArgs(key)})
    End Sub

    ''' <summary>Opens the form as the program does and waits until it has loaded.</summary>
    Public Shared Function Open(Of T As {Form, New})() As T
        Dim f As New T
        f.Show()
        Application.DoEvents()
        Return f
    End Function

    ''' <summary>Runs a query on the test's database and returns its first value.</summary>
    Public Shared Function Scalar(sql As String) As Object
        Using cmd = dbCommon.objConnect.CreateCommand()
            cmd.CommandText = sql
            Return cmd.ExecuteScalar()
        End Using
    End Function
End Class
