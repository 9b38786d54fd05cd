Imports System.IO

''' <summary>A copy of the meter stand-in's sample memory file, named by AW2_DEVICE while it lives.</summary>
Public NotInheritable Class MeterFile
    Implements IDisposable

    Public ReadOnly Path As String = IO.Path.GetTempFileName()

    Public Sub New()
        File.Copy(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "aw2-device.txt"), Path, True)
        Environment.SetEnvironmentVariable("AW2_DEVICE", Path)
    End Sub

    ''' <summary>The value of key in the meter's memory.</summary>
    Default Public Property Item(key As String) As String
        Get
            Return File.ReadAllLines(Path).First(Function(l) l.StartsWith(key & "=")).Substring(key.Length + 1)
        End Get
        Set(value As String)
            File.WriteAllLines(Path, File.ReadAllLines(Path).Where(Function(l) Not l.StartsWith(key & "=")).Concat({key & "=" & value}))
        End Set
    End Property

    ''' <summary>The main window as the program opens it, with its settings in the registry.</summary>
    Public Shared Function ShowMain() As FrmMain
        If GetSetting(APP_NAME, "SYSTEM", "Version") = "" Then Init_Registry()
        Dim main As New FrmMain
        main.Show()
        Return main
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        File.Delete(Path)
    End Sub
End Class
