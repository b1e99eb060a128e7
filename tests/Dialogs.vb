' Answers the modal dialogs that a job opens, in order, from a timer on the test's thread, and keeps
' the text of every message box. A message box that no answer expects is closed with its first button.
' An answer runs posted to the dialog, so that the dialogs it opens in turn are answered too.
Public Class Dialogs
    Implements IDisposable

    Public ReadOnly Messages As New List(Of String)
    Private ReadOnly answers As Queue(Of Func(Of Form, Action))
    Private ReadOnly seen As New List(Of Form)
    Private WithEvents Clock As New Timer With {.Interval = 50}

    Public Sub New(ParamArray answers() As Func(Of Form, Action))
        Me.answers = New Queue(Of Func(Of Form, Action))(answers)
        seen.AddRange(Application.OpenForms.Cast(Of Form))
        Clock.Start()
    End Sub

    ' A message box, answered with the button of that text ("OK", "Cancel").
    Public Shared Function Press(ByVal button As String) As Func(Of Form, Action)
        Return Function(f) If(IsMessage(f), Sub() Click(f, button), Nothing)
    End Function

    ' A form of type T, handed to the test's action.
    Public Shared Function Answer(Of T As Form)(ByVal act As Action(Of T)) As Func(Of Form, Action)
        Return Function(f) If(TypeOf f Is T, Sub() act(CType(f, T)), Nothing)
    End Function

    ' Mono's file dialog: the folder typed into its file name box and opened, then the names, then
    ' its button (Open, Save) pressed.
    Public Shared Function Files(ByVal folder As String, ByVal names As String, ByVal button As String) As Func(Of Form, Action)
        Return Function(f) If(f.GetType().Name = "DialogForm", Sub()
                                                                 Dim box As ComboBox = f.Controls.OfType(Of ComboBox).First(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown)
                                                                 box.Text = folder
                                                                 Click(f, button)
                                                                 box.Text = names
                                                                 Click(f, button)
                                                             End Sub, Nothing)
    End Function

    Public Shared Function Click(ByVal f As Control, ByVal text As String) As Boolean
        For Each c As Control In f.Controls
            If c.Text = text AndAlso TypeOf c Is Button Then
                CType(c, Button).PerformClick()
                Return True
            End If
            If Click(c, text) Then Return True
        Next
        Return False
    End Function

    Private Shared Function IsMessage(ByVal f As Form) As Boolean
        Return f.GetType().Name = "MessageBoxForm"
    End Function

    Private Sub Clock_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles Clock.Tick
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
            If seen.Contains(f) OrElse Not f.Visible OrElse Not f.Modal Then Continue For
            seen.Add(f)
            If IsMessage(f) Then Messages.Add(CStr(f.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(f)))
            Dim act As Action = If(answers.Count > 0, answers.Peek()(f), Nothing)
            If act IsNot Nothing Then
                answers.Dequeue()
            ElseIf IsMessage(f) Then
                act = Sub() CType(f.Controls(0), Button).PerformClick()
            End If
            If act IsNot Nothing Then f.BeginInvoke(act)
            Return
        Next
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Clock.Dispose()
    End Sub
End Class
