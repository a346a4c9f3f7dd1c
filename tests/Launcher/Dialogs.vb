Imports System.Reflection

''' <summary>
''' Answers the modal windows a launcher job opens (message boxes, input boxes, the program's own dialogs) in turn,
''' as a user would click them, and keeps their texts. A String step clicks the button of that text; a function step
''' (Form to Boolean) handles the window itself and returns True when done with it; a window no step is left for is closed.
''' </summary>
Public Class Dialogs
    Implements IDisposable

    Public ReadOnly Texts As New List(Of String)
    Private ReadOnly steps As New Queue(Of Object)
    Private ReadOnly handled As New HashSet(Of Form)
    Private WithEvents tmr As New Timer With {.Interval = 50}

    Public Sub New(ByVal ParamArray answers() As Object)
        For Each a In answers
            steps.Enqueue(a)
        Next
        tmr.Start()
    End Sub

    Private Sub tmr_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles tmr.Tick
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToArray
            If Not f.Modal OrElse Not f.Visible OrElse handled.Contains(f) Then Continue For
            Dim textField = f.GetType.GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
            Texts.Add(If(textField IsNot Nothing, CStr(textField.GetValue(f)), f.Text))
            Dim answer As Object = If(steps.Count > 0, steps.Peek, Nothing)
            Dim done As Boolean = True
            If answer Is Nothing Then
                f.Close()
            ElseIf TypeOf answer Is String Then
                done = Click(f, CStr(answer))
            Else
                done = CBool(CType(answer, [Delegate]).DynamicInvoke(f))
            End If
            If Not done Then
                Texts.RemoveAt(Texts.Count - 1)
                Continue For
            End If
            handled.Add(f)
            If steps.Count > 0 Then steps.Dequeue()
        Next
    End Sub

    ''' <summary>Clicks the button whose text, without its mnemonic, is Text.</summary>
    Public Shared Function Click(ByVal Owner As Control, ByVal Text As String) As Boolean
        For Each c As Control In Owner.Controls
            If TypeOf c Is IButtonControl AndAlso c.Visible AndAlso c.Text.Replace("&", "") = Text Then
                CType(c, IButtonControl).PerformClick()
                Return True
            End If
            If Click(c, Text) Then Return True
        Next
        Return False
    End Function

    ''' <summary>Lets the message loop run until Done holds or Seconds pass.</summary>
    Public Shared Function WaitFor(ByVal Done As Func(Of Boolean), Optional ByVal Seconds As Integer = 20) As Boolean
        Dim until = Now.AddSeconds(Seconds)
        Do Until Done()
            If Now > until Then Return False
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        Loop
        Return True
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        tmr.Stop()
        tmr.Dispose()
    End Sub
End Class
