<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>A form that holds the panel, as a host program places it, shown under Xvfb.</summary>
Friend Class Host
    Inherits Form

    Friend ReadOnly Panel As New UC_SearchStudent

    <Runtime.InteropServices.DllImport("libX11.so.6")>
    Private Shared Function XOpenDisplay(ByVal name As IntPtr) As IntPtr
    End Function

    ''' <summary>Under the test host, Mono's own first XOpenDisplay fails now and then, and WinForms with it
    ''' for the whole run; opening the display once before WinForms does keeps it from failing.</summary>
    Shared Sub New()
        XOpenDisplay(IntPtr.Zero)
    End Sub

    Friend Sub New(Optional ByVal loadLists As Boolean = True)
        ClientSize = Panel.Size
        Controls.Add(Panel)
        Show()
        Application.DoEvents()
        If loadLists Then Panel.LoadAfterParent()
    End Sub

    Friend Function Find(Of T As Control)(ByVal name As String) As T
        Return CType(Panel.Controls.Find(name, True)(0), T)
    End Function

    ''' <summary>Clicks the ribbon's button for a command.</summary>
    Friend Sub Press(ByVal command As String)
        Find(Of Button)(command).PerformClick()
        Application.DoEvents()
    End Sub

    ''' <summary>Types the text into a box and presses Enter.</summary>
    Friend Sub EnterText(ByVal box As String, ByVal text As String)
        Find(Of TextBox)(box).Text = text
        Raise(Find(Of TextBox)(box), "OnKeyPress", New KeyPressEventArgs(ChrW(13)))
    End Sub

    Friend Sub Pick(ByVal combo As String, ByVal item As String)
        Find(Of ComboBox)(combo).SelectedIndex = Find(Of ComboBox)(combo).FindStringExact(item)
        Application.DoEvents()
    End Sub

    Friend ReadOnly Property Grid As DataGridView
        Get
            Return CType(Panel.GridEX1.Controls(0), DataGridView)
        End Get
    End Property

    Friend ReadOnly Property Chooser As CheckedListBox
        Get
            Return CType(Find(Of Control)("GridEXFieldChooserControl1").Controls(0), CheckedListBox)
        End Get
    End Property

    ''' <summary>A mouse click on a cell of the grid.</summary>
    Friend Sub ClickRow(ByVal row As Integer, Optional ByVal column As Integer = 2)
        Raise(Grid, "OnCellMouseClick", New DataGridViewCellMouseEventArgs(column, row, 5, 5, New MouseEventArgs(MouseButtons.Left, 1, 0, 0, 0)))
    End Sub

    ''' <summary>A column of the grid as shown, row by row.</summary>
    Friend Function Cells(Optional ByVal column As String = "NOMBRE COMPLETO") As String()
        Return Grid.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells(column).Value)).ToArray()
    End Function

    ''' <summary>The first letters of the names shown; each student's surname begins with its own letter.</summary>
    Friend Function Initials() As String
        Return String.Concat(Cells().Select(Function(name) name(0)))
    End Function

    Friend Function Items(ByVal combo As String) As String()
        Dim box As ComboBox = Find(Of ComboBox)(combo)
        Return box.Items.Cast(Of Object).Select(Function(item) box.GetItemText(item)).ToArray()
    End Function

    ''' <summary>The style a cell is painted with.</summary>
    Friend Function Style(ByVal row As Integer, ByVal column As String) As DataGridViewCellStyle
        Dim painted As DataGridViewCellStyle = Nothing
        Dim formatting As DataGridViewCellFormattingEventHandler = Sub(sender, e) painted = e.CellStyle
        AddHandler Grid.CellFormatting, formatting
        Dim value As Object = Grid.Rows(row).Cells(column).FormattedValue
        RemoveHandler Grid.CellFormatting, formatting
        Return painted
    End Function

    Private Shared Sub Raise(ByVal control As Control, ByVal method As String, ByVal e As EventArgs)
        control.GetType().GetMethod(method, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance, Nothing, {e.GetType()}, Nothing).Invoke(control, {e})
        Application.DoEvents()
    End Sub
End Class

''' <summary>The SQL Server stand-in, on the port that the panel's default server (local) reaches, with the
''' schema and the tests' data.</summary>
Public Class Database
    Implements IDisposable

    Private Shared ReadOnly Root As String = IO.Path.GetFullPath(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "../../../.."))
    Private Shared ReadOnly Output As String = IO.Path.Combine(Root, "stubs/SqlServer/bin/tests")
    Private ReadOnly Servers As New List(Of Process)

    Public Sub New()
        Run("build """ & Root & "/stubs/SqlServer"" -o """ & Output & """").WaitForExit()
        Start(1433, "tests/data.sql")
    End Sub

    ''' <summary>Starts a server on the port with the schema and the files, and waits until it listens.</summary>
    Friend Sub Start(ByVal port As Integer, ParamArray files As String())
        Dim server As Process = Run("""" & Output & "/SqlServer.dll"" " & port & " " & String.Join(" ", {"src/UEEDB_2017.sql"}.Concat(files).Select(Function(f) """" & Root & "/" & f & """")))
        Assert.StartsWith("Listening", server.StandardOutput.ReadLine())
        Servers.Add(server)
    End Sub

    Private Shared Function Run(ByVal arguments As String) As Process
        Return Process.Start(New ProcessStartInfo("dotnet", arguments) With {.UseShellExecute = False, .RedirectStandardOutput = True})
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        Servers.ForEach(Sub(server) server.Kill())
    End Sub
End Class

<CollectionDefinition("Database")>
Public Class DatabaseCollection
    Implements ICollectionFixture(Of Database)
End Class
