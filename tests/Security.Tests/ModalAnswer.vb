''' <summary>
''' テスト用: 開いたモーダル画面（メッセージボックス、ダイアログ）に順番に答えます。
''' 答えは DialogResult か、その画面を受け取る処理です。答えが無くなった後の画面はキャンセルします。
''' </summary>
Friend Class ModalAnswer
    Implements IDisposable

    ''' <summary>
    ''' Each answer is either a DialogResult or an Action(Of Form), and they are used strictly in
    ''' queue order.
    ''' </summary>
    Private ReadOnly Answers As New Queue(Of Object)
    ''' <summary>
    ''' The set keeps a modal form that stays open across several ticks from being answered twice. A
    ''' form leaves the set when its visibility changes, so the same form shown again can be
    ''' answered again.
    ''' </summary>
    Private ReadOnly Answered As New HashSet(Of Form)
    ''' <summary>
    ''' A WinForms timer ticks on the UI thread, even inside the modal loop that a message box or
    ''' dialog runs. That is how answers reach dialogs opened by PerformClick.
    ''' </summary>
    Private WithEvents Tick As New Timer With {.Interval = 50}

    ''' <summary>
    ''' 答えた画面ごとの「タイトル:本文」
    ''' </summary>
    Public ReadOnly Texts As New List(Of String)

    Public Sub New(ByVal ParamArray Replies() As Object)
        Array.ForEach(Replies, AddressOf Answers.Enqueue)
        Tick.Start()
    End Sub

    ''' <summary>
    ''' ファイル・フォルダ選択ダイアログで Path を選んで OK を押す答えです。
    ''' </summary>
    Public Shared Function Choose(ByVal Path As String) As Action(Of Form)
        ' Reflection into private framework fields is used here. The dialog form's "owner" field
        ' gives the common dialog object, and its own buttons are clicked so the dialog completes
        ' as if a user pressed OK.
        Return Sub(f)
                   Dim Flags = Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance
                   Dim Dialog As Object = f.GetType().GetField("owner", Flags).GetValue(f)
                   If TypeOf Dialog Is FolderBrowserDialog Then
                       Dialog.SelectedPath = Path
                       DirectCast(GetType(FolderBrowserDialog).GetField("okButton", Flags).GetValue(Dialog), Button).PerformClick()
                   Else
                       DirectCast(GetType(FileDialog).GetField("fileNameComboBox", Flags).GetValue(Dialog), ComboBox).Text = Path
                       DirectCast(GetType(FileDialog).GetField("openSaveButton", Flags).GetValue(Dialog), Button).PerformClick()
                   End If
               End Sub
    End Function

    ''' <summary>
    ''' プログラムを Sub Main から起動し、メイン フォームが表示されたら閉じて、そのフォームを返します。
    ''' </summary>
    Public Shared Function StartProgram(ByVal Program As Reflection.Assembly) As Form
        ' The list of forms already open is saved first, so the main form is the first new visible
        ' form from the program's assembly.
        Dim Before As Form() = Application.OpenForms.Cast(Of Form).ToArray()
        Dim MainForm As Form = Nothing
        Using Wait As New Timer With {.Interval = 50}
            AddHandler Wait.Tick, Sub()
                                      MainForm = Application.OpenForms.Cast(Of Form).FirstOrDefault(Function(f) f.Visible AndAlso f.GetType().Assembly Is Program AndAlso Not Before.Contains(f))
                                      If MainForm Is Nothing Then Exit Sub
                                      Wait.Stop()
                                      MainForm.Close()
                                  End Sub
            Wait.Start()
            ' Sub Main blocks inside its message loop. Once the timer closes the main form, the
            ' loop ends and Invoke returns.
            Program.EntryPoint.Invoke(Nothing, New Object() {New String() {}})
        End Using
        Return MainForm
    End Function

    Private Sub Tick_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles Tick.Tick
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
            ' Non-modal forms are skipped, and Add returns False for a form that has already been
            ' answered.
            If Not f.Modal OrElse Not Answered.Add(f) Then Continue For
            AddHandler f.VisibleChanged, Sub() Answered.Remove(f)
            Dim Field = f.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
            ' Message boxes keep their text in a private field. Other dialogs have no such field
            ' and are recorded as "Title:".
            Texts.Add(f.Text & ":" & If(Field Is Nothing, "", CStr(Field.GetValue(f))))
            ' Once the queue is empty, every further modal form is cancelled.
            Dim Reply As Object = If(Answers.Count = 0, DialogResult.Cancel, Answers.Dequeue())
            ' Setting DialogResult on a modal form closes it and ends its modal loop.
            If TypeOf Reply Is DialogResult Then f.DialogResult = CType(Reply, DialogResult) Else Reply.Invoke(f)
        Next
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Answering stops here, so any modal form that opens later gets no reply.
        Tick.Dispose()
    End Sub

End Class
