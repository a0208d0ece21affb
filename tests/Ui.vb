Imports System.Reflection
Imports System.Windows.Forms

''' <summary>
''' Plays the user at the screen: answers the modal dialogs that the code opens, in turn, and
''' presses keys and double-clicks in a grid the way the controls receive them.
''' </summary>
Friend Module Ui
    ''' <summary>A message box that was shown: its caption and text.</summary>
    Friend Class Shown
        Public Caption As String
        Public Text As String
    End Class

    Private ReadOnly Pending As New Queue(Of Action(Of Form))
    Private ReadOnly Handled As New HashSet(Of Form)
    Friend ReadOnly Boxes As New List(Of Shown)
    Private WithEvents Poll As Timer
    Private ReadOnly Work As New System.Collections.Concurrent.BlockingCollection(Of Action)
    Private Thread As Threading.Thread

    ''' <summary>
    ''' Runs the body on the one thread that owns every form of the test run, and rethrows what it
    ''' throws there.
    ''' </summary>
    Sub Run(body As Action)
        SyncLock Work
            If Thread Is Nothing Then
                Thread = New Threading.Thread(Sub()
                                                  For Each item In Work.GetConsumingEnumerable()
                                                      item()
                                                  Next
                                              End Sub) With {.IsBackground = True}
                Thread.SetApartmentState(Threading.ApartmentState.STA)
                Thread.Start()
            End If
        End SyncLock
        Dim failure As Exception = Nothing
        Using done As New Threading.ManualResetEventSlim
            Work.Add(Sub()
                         Try
                             Reset()
                             Unexpected = Nothing
                             If Poll Is Nothing Then Poll = New Timer With {.Interval = 50}
                             Poll.Start()
                             body()
                             If Unexpected IsNot Nothing Then Throw New InvalidOperationException("Unexpected dialog: " & Unexpected)
                         Catch ex As Exception
                             failure = ex
                         Finally
                             done.Set()
                         End Try
                     End Sub)
            done.Wait()
        End Using
        If failure IsNot Nothing Then Throw New Exception(failure.Message, failure)
    End Sub

    ''' <summary>Forgets earlier answers and boxes.</summary>
    Sub Reset()
        Pending.Clear()
        Boxes.Clear()
    End Sub

    ''' <summary>The next dialog is answered by pressing the button with this text.</summary>
    Sub Click(buttonText As String)
        Queue(Sub(f) f.Controls.OfType(Of Button)().First(Function(b) b.Text = buttonText).PerformClick())
    End Sub

    ''' <summary>The next dialog is a save dialog, answered with this path.</summary>
    Sub SaveAs(path As String)
        Queue(Sub(f)
                  f.Controls.OfType(Of ComboBox)().First(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown).Text = path
                  f.Controls.OfType(Of Button)().First(Function(b) b.Text = "Save").PerformClick()
              End Sub)
    End Sub

    Private Waited As Integer
    Private Unexpected As String

    ''' <summary>The next dialog is answered by this action, as the user would work in it.</summary>
    Sub Answer(answer As Action(Of Form))
        Queue(answer)
    End Sub

    Private Sub Queue(answer As Action(Of Form))
        Pending.Enqueue(answer)
    End Sub

    Private Sub Poll_Tick(sender As Object, e As EventArgs) Handles Poll.Tick
        Dim dialog = Application.OpenForms.Cast(Of Form)().LastOrDefault(Function(f) f.Modal AndAlso f.Visible AndAlso Not Handled.Contains(f))
        If dialog Is Nothing Then
            Waited = 0
            Return
        End If
        ' A dialog that no answer was queued for is closed after a few seconds and fails the test.
        If Pending.Count = 0 Then
            Waited += 1
            If Waited < 60 Then Return
            Unexpected = dialog.Text & ": " & CStr(dialog.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)?.GetValue(dialog))
            Pending.Enqueue(Sub(f) f.Controls.OfType(Of Button)().First().PerformClick())
        End If
        Waited = 0
        Handled.Add(dialog)
        If dialog.GetType().Name = "MessageBoxForm" Then
            Dim text = dialog.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(dialog)
            Boxes.Add(New Shown With {.Caption = dialog.Text, .Text = CStr(text)})
        End If
        Try
            Pending.Dequeue()(dialog)
        Catch ex As Exception
            ' A failing answer fails the test and closes its dialog, so the code goes on.
            Unexpected = dialog.Text & ": " & ex.Message
            dialog.Close()
        End Try
    End Sub

    ''' <summary>A key pressed in the grid, as its DataGridView receives it.</summary>
    Sub Press(grid As DevExpress.XtraGrid.GridControl, key As Keys)
        Dim inner = grid.Controls.OfType(Of DataGridView)().First()
        GetType(Control).GetMethod("OnKeyDown", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(inner, {New KeyEventArgs(key)})
    End Sub

    Sub DoubleClick(grid As DevExpress.XtraGrid.GridControl)
        Dim inner = grid.Controls.OfType(Of DataGridView)().First()
        GetType(Control).GetMethod("OnDoubleClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(inner, {EventArgs.Empty})
    End Sub

    ''' <summary>The grid's DataGridView, as the user sees it.</summary>
    Function Inner(grid As DevExpress.XtraGrid.GridControl) As DataGridView
        Return grid.Controls.OfType(Of DataGridView)().First()
    End Function
End Module

Friend Module Find
    ''' <summary>The control with this name anywhere on the form.</summary>
    Function Control(Of T As Control)(parent As Control, name As String) As T
        Return DirectCast(parent.Controls.Find(name, True).Single(), T)
    End Function

    ''' <summary>The grid's view, as the form's code sees it.</summary>
    Function View(grid As DevExpress.XtraGrid.GridControl) As DevExpress.XtraGrid.Views.Grid.GridView
        Return DirectCast(grid.MainView, DevExpress.XtraGrid.Views.Grid.GridView)
    End Function

    ''' <summary>A tool-strip button that a BarManager put on the form.</summary>
    Function ToolButton(form As Form, caption As String) As ToolStripItem
        Return form.Controls.OfType(Of ToolStrip)().SelectMany(Function(s) s.Items.Cast(Of ToolStripItem)()).Single(Function(i) i.Text = caption)
    End Function
End Module
