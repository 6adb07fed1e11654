''' <summary>
''' The stand-in module (stubs/module) serving the given addresses on a pseudo-terminal, which the
''' COM port number given opens; and a program's form, shown, with its controls found by name.
''' </summary>
Public NotInheritable Class StandIn
    Implements IDisposable

    Private ReadOnly process As Process
    Private ReadOnly link As String

    Public Sub New(ByVal port As Byte, ByVal ParamArray addresses() As String)
        Dim top As String = AppDomain.CurrentDomain.BaseDirectory
        Do Until IO.File.Exists(IO.Path.Combine(top, "stubs", "module"))
            top = IO.Path.GetDirectoryName(top.TrimEnd("/"c))
        Loop
        link = IO.Path.Combine(IO.Path.GetTempPath(), "dcon-com" & port & "-" & Guid.NewGuid().ToString("N"))
        Dim start As New ProcessStartInfo(IO.Path.Combine(top, "stubs", "module"), link & " " & String.Join(" ", addresses))
        start.UseShellExecute = False
        start.RedirectStandardInput = True
        start.RedirectStandardOutput = True
        process = Process.Start(start)
        process.StandardOutput.ReadLine()
        Environment.SetEnvironmentVariable("DCON_COM" & port, link)
    End Sub

    ''' <summary>Changes the module's inputs, as a line typed on its standard input does.</summary>
    Public Sub [Set](ByVal line As String)
        process.StandardInput.WriteLine(line)
        process.StandardInput.Flush()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        process.Kill()
        process.WaitForExit()
        IO.File.Delete(link)
    End Sub

    ''' <summary>
    ''' Shows a new T with the module on port, clicks its Open Com, does the test, then clicks
    ''' Close Com.
    ''' </summary>
    Public Shared Sub Run(Of T As {Form, New})(ByVal port As Byte, ByVal addresses As String, ByVal test As Action(Of T, StandIn))
        Using m As New StandIn(port, addresses.Split(" "c))
            Dim form As New T()
            form.Show()
            Click(form, "Open_Com")
            test(form, m)
            Click(form, "Close_Com")
            form.Close()
        End Using
    End Sub

    Public Shared Function Find(Of T As Control)(ByVal form As Form, ByVal name As String) As T
        Return DirectCast(form.Controls.Find(name, True)(0), T)
    End Function

    Public Shared Sub Click(ByVal form As Form, ByVal name As String)
        Find(Of Button)(form, name).PerformClick()
    End Sub

    ''' <summary>Clicks the button and closes the message box it opens; False if it opens none.</summary>
    Public Shared Function ClickClosingMessageBox(ByVal form As Form, ByVal name As String) As Boolean
        Dim shown As Boolean = False
        Using timer As New Timer()
            timer.Interval = 100
            AddHandler timer.Tick,
                Sub()
                    For Each open As Form In Application.OpenForms
                        If open IsNot form Then
                            shown = True
                            open.Close()
                            Exit For
                        End If
                    Next
                End Sub
            timer.Start()
            Click(form, name)
        End Using
        Return shown
    End Function
End Class
