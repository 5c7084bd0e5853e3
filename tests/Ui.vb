Imports System.Reflection

' The window's jobs show message boxes, which wait for a click: the tests run one at a time.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' A message box that a job showed: its caption, its text, and the log box's text while it was open.
''' </summary>
Friend Class ShownBox
    Public Caption As String
    Public Text As String
    Public Log As String
End Class

Friend Module Ui
    ' Under Mono a message box is an open form of this type, which keeps its text in a field.
    Private ReadOnly MessageBoxForm As Type = GetType(MessageBox).GetNestedType("MessageBoxForm", BindingFlags.NonPublic)
    Private ReadOnly MessageBoxText As FieldInfo = MessageBoxForm.GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)

    ''' <summary>
    ''' Selects the button's tab, clicks the button as a user does and returns the message boxes that the click showed.
    ''' </summary>
    Public Function Click(form As frmAntiPatterns, button As Button) As List(Of ShownBox)
        Dim page = TryCast(button.Parent.Parent, TabPage)
        If page IsNot Nothing Then form.tabControl.SelectedTab = page
        Return Run(AddressOf button.PerformClick, form)
    End Function

    ''' <summary>
    ''' Runs the action and closes each message box that it shows, noting what the box said.
    ''' </summary>
    Public Function Run(action As Action, Optional form As frmAntiPatterns = Nothing) As List(Of ShownBox)
        Dim boxes As New List(Of ShownBox)
        Dim closed As New HashSet(Of Form)
        Using timer As New Timer With {.Interval = 20}
            AddHandler timer.Tick,
                Sub()
                    For Each box In Application.OpenForms.Cast(Of Form)().Where(Function(f) f.GetType() Is MessageBoxForm).ToList()
                        If Not closed.Add(box) Then Continue For
                        boxes.Add(New ShownBox With {.Caption = box.Text, .Text = CStr(MessageBoxText.GetValue(box)), .Log = form?.txtLog.Text})
                        box.Close()
                    Next
                End Sub
            timer.Start()
            action()
        End Using
        Return boxes
    End Function
End Module
