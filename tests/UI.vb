Imports System.Reflection

''' <summary>
''' Runs a form's message loop from a test, and answers the modal dialogs the program opens: a
''' message box is closed (its text kept) or answered Yes/No, an input box gets the next answer
''' typed in, a file dialog is accepted with the file name the test set, or cancelled when the next
''' answer is "Cancel". Other modal windows are handed to OtherForm on each tick.
''' </summary>
Public Class DialogDriver
    Implements IDisposable

    Public ReadOnly Messages As New List(Of String)
    Public OtherForm As Action(Of Form)
    Private ReadOnly Answers As Queue(Of String)
    Private WithEvents Tmr As New Timer With {.Interval = 100}

    Public Sub New(ByVal ParamArray Answers() As String)
        Me.Answers = New Queue(Of String)(Answers)
        Tmr.Start()
    End Sub

    ''' <summary>Queues the replies for the next dialogs.</summary>
    Public Sub Answer(ByVal ParamArray Replies() As String)
        For Each Reply As String In Replies
            Answers.Enqueue(Reply)
        Next
    End Sub

    Private Sub Tmr_Tick(sender As Object, e As EventArgs) Handles Tmr.Tick
        For Each Dialog As Form In Application.OpenForms.Cast(Of Form).ToList
            If Not Dialog.Modal Then Continue For
            Dim Text As FieldInfo = Dialog.GetType.GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
            If Text IsNot Nothing Then
                Messages.Add(CStr(Text.GetValue(Dialog)))
                Dim Reply As String = If(Answers.Count > 0, Answers.Dequeue, "OK")
                Dim Button As Button = Buttons(Dialog).FirstOrDefault(Function(b) b.Text.Replace("&", "") = Reply)
                If Button IsNot Nothing Then Click(Button) Else Dialog.Close()
            ElseIf Dialog.GetType.FullName.StartsWith("System.Windows.Forms.CommonDialog") Then
                Dim Cancel As Boolean = Answers.Count > 0 AndAlso Answers.Peek = "Cancel"
                If Cancel Then Answers.Dequeue()
                Click(Buttons(Dialog).First(Function(b) If(Cancel, b.Text = "Cancel", b.Text = "Open" OrElse b.Text = "Save")))
            ElseIf Dialog.GetType Is GetType(Form) AndAlso Dialog.Controls.OfType(Of TextBox).Count = 1 Then
                Dialog.Controls.OfType(Of TextBox).First.Text = If(Answers.Count > 0, Answers.Dequeue, "")
                Click(Buttons(Dialog).First(Function(b) b.Text = "OK"))
            ElseIf OtherForm IsNot Nothing Then
                OtherForm(Dialog)
            End If
        Next
    End Sub

    ''' <summary>Clicks once this tick is over, so a dialog that the click opens gets answered too.</summary>
    Private Shared Sub Click(ByVal Button As Button)
        Button.BeginInvoke(New MethodInvoker(AddressOf Button.PerformClick))
    End Sub

    Private Shared Function Buttons(ByVal Dialog As Form) As IEnumerable(Of Button)
        Return Dialog.Controls.OfType(Of Button)
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        Tmr.Dispose()
    End Sub

    ''' <summary>Pumps messages until Done is true or the time runs out; returns Done.</summary>
    Public Shared Function Pump(ByVal Seconds As Double, Optional ByVal Done As Func(Of Boolean) = Nothing) As Boolean
        Dim Until As DateTime = Now.AddSeconds(Seconds)
        Do
            Application.DoEvents()
            If Done IsNot Nothing AndAlso Done() Then Return True
            Threading.Thread.Sleep(20)
        Loop While Now < Until
        Return Done Is Nothing
    End Function

End Class

''' <summary>Keeps what is written to the trace output.</summary>
Public Class LineListener
    Inherits TraceListener

    Public ReadOnly Lines As New List(Of String)

    Public Overrides Sub Write(ByVal Message As String)
        Lines.Add(Message)
    End Sub

    Public Overrides Sub WriteLine(ByVal Message As String)
        Lines.Add(Message)
    End Sub

End Class

Public Module Clicks

    ''' <summary>Clicks a link label as the user does.</summary>
    Public Sub ClickLink(ByVal Link As LinkLabel)
        GetType(LinkLabel).GetMethod("OnLinkClicked", BindingFlags.NonPublic Or BindingFlags.Instance) _
            .Invoke(Link, {New LinkLabelLinkClickedEventArgs(Link.Links(0))})
    End Sub

End Module
