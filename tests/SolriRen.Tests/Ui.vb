Imports System.Reflection

<Assembly: Apartment(System.Threading.ApartmentState.STA)>

' Drives the program's screens as a user would: keys through the controls' own KeyDown handlers,
' and answers to the modal windows (MsgBox, ShowDialog) that a handler opens.
Public Module Ui
  Private ReadOnly Odgovori As New Queue(Of Func(Of Form, Boolean))
  Private WithEvents Sat As Timer

  ''' <summary>Raises KeyDown on the control, as a key pressed there.</summary>
  Public Sub Key(ByVal ctl As Control, ByVal k As Keys)
    KeyIn(ctl, k)
    Application.DoEvents()
  End Sub

  ''' <summary>Key without its DoEvents, for inside an answer to a modal window: there DoEvents would run the answer again, or take the message that ends the modal loop so that Mono's ShowDialog never returns.</summary>
  Public Sub KeyIn(ByVal ctl As Control, ByVal k As Keys)
    GetType(Control).GetMethod("OnKeyDown", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(ctl, {New KeyEventArgs(k)})
  End Sub

  ''' <summary>Raises Activated on a newly shown form, as a window manager's focus does (Xvfb has none); never on a
  ''' screen after a dialog it opened has closed, where Mono raises none.</summary>
  Public Sub Activate(ByVal f As Form)
    GetType(Form).GetMethod("OnActivated", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(f, {EventArgs.Empty})
  End Sub

  ''' <summary>The topmost visible modal window, or Nothing.</summary>
  Public Function Top() As Form
    Dim g As Form = Nothing
    For Each f As Form In Application.OpenForms
      If f.Modal AndAlso f.Visible Then g = f
    Next
    Return g
  End Function

  ''' <summary>Queues an answer for the next modal window that opens; it returns True once it has answered.</summary>
  Public Sub Answer(ByVal odgovor As Func(Of Form, Boolean))
    Odgovori.Enqueue(odgovor)
    If Sat Is Nothing Then
      Sat = New Timer With {.Interval = 50}
      Sat.Start()
    End If
  End Sub

  ''' <summary>Queues a click on the button with this text ("Yes", "No", "OK") of the next modal window.</summary>
  Public Sub Click(ByVal tekst As String)
    Answer(Function(f) ClickIn(f, tekst))
  End Sub

  ''' <summary>How many queued answers have not been used.</summary>
  Public Function Pending() As Integer
    Return Odgovori.Count
  End Function

  Public Sub ClearAnswers()
    Odgovori.Clear()
  End Sub

  Public Function ClickIn(ByVal f As Control, ByVal tekst As String) As Boolean
    For Each c As Control In f.Controls
      If TypeOf c Is Button AndAlso c.Text.Replace("&", "") = tekst Then
        CType(c, Button).PerformClick()
        Return True
      End If
      If ClickIn(c, tekst) Then Return True
    Next
    Return False
  End Function

  Private Sub Sat_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles Sat.Tick
    If Odgovori.Count = 0 Then Exit Sub
    For Each f As Form In Application.OpenForms
      If f.Modal AndAlso f.Visible Then
        If Odgovori.Peek()(f) Then Odgovori.Dequeue()
        Exit Sub
      End If
    Next
  End Sub
End Module
