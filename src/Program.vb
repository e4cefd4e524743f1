''' <summary>The start: runs the form whose class name is the first argument, e.g. SQLApp.</summary>
Module Program
    <STAThread()> Sub Main(ByVal args() As String)
        Application.Run(CType(Activator.CreateInstance(Type.GetType("SampleApps." & args(0), True)), Form))
    End Sub
End Module
