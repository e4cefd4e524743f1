Imports System.Reflection

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>Opens the forms as the start does, from bin/ beside sampledata/, and works their controls.</summary>
Module FormHost
    ''' <summary>Creates the form named as on the command line, shows it so its Load handler runs.</summary>
    Function Open(ByVal name As String) As Form
        Dim root As New IO.DirectoryInfo(AppDomain.CurrentDomain.BaseDirectory)
        While Not IO.Directory.Exists(IO.Path.Combine(root.FullName, "sampledata"))
            root = root.Parent
        End While
        Environment.CurrentDirectory = IO.Directory.CreateDirectory(IO.Path.Combine(root.FullName, "bin")).FullName
        Dim form As Form = CType(Activator.CreateInstance(Type.GetType("SampleApps." & name & ", SampleApps", True)), Form)
        form.Show()
        Application.DoEvents()
        Return form
    End Function

    Function Open(Of T As Form)() As T
        Return CType(Open(GetType(T).Name), T)
    End Function

    ''' <summary>The form's control that the designer gives this name, such as Map1 or ToolBar1.</summary>
    Function Find(Of T As Control)(ByVal form As Form, ByVal name As String) As T
        Return form.Controls.Find(name, True).OfType(Of T)().Single()
    End Function

    ''' <summary>Clicks the toolbar button with this text, raising the toolbar's ButtonClick.</summary>
    Sub ClickButton(ByVal toolBar As ToolBar, ByVal text As String)
        Dim button As ToolBarButton = toolBar.Buttons.Cast(Of ToolBarButton)().First(Function(b) b.Text = text)
        Invoke(toolBar, "OnButtonClick", New ToolBarButtonClickEventArgs(button))
    End Sub

    ''' <summary>Sends a mouse event (Down, Move or Up) at canvas pixels to a control.</summary>
    Sub Mouse(ByVal control As Control, ByVal what As String, ByVal x As Integer, ByVal y As Integer, Optional ByVal clicks As Integer = 1)
        Invoke(control, "OnMouse" & what, New MouseEventArgs(If(what = "Move", MouseButtons.None, MouseButtons.Left), clicks, x, y, 0))
        Application.DoEvents()
    End Sub

    ''' <summary>Drags with the left button from one canvas point to another.</summary>
    Sub Drag(ByVal control As Control, ByVal x1 As Integer, ByVal y1 As Integer, ByVal x2 As Integer, ByVal y2 As Integer)
        Mouse(control, "Down", x1, y1)
        Mouse(control, "Move", (x1 + x2) \ 2, (y1 + y2) \ 2)
        Mouse(control, "Move", x2, y2)
        Mouse(control, "Up", x2, y2)
    End Sub

    Private Sub Invoke(ByVal target As Object, ByVal method As String, ByVal args As EventArgs)
        Dim t As Type = target.GetType()
        Dim m As MethodInfo = Nothing
        While m Is Nothing
            m = t.GetMethod(method, BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.DeclaredOnly)
            t = t.BaseType
        End While
        m.Invoke(target, New Object() {args})
    End Sub

    ''' <summary>The map as it is drawn on screen.</summary>
    Function Snapshot(ByVal control As Control) As Bitmap
        Dim bmp As New Bitmap(control.Width, control.Height)
        control.DrawToBitmap(bmp, New Rectangle(0, 0, control.Width, control.Height))
        Return bmp
    End Function
End Module
