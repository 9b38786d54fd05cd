Imports System.IO

''' <summary>A copy of the meter stand-in's sample memory file, named by AW2_DEVICE while it lives.</summary>
Public NotInheritable Class MeterFile
    Implements IDisposable

    Public ReadOnly Path As String = IO.Path.GetTempFileName()

    Public Sub New()
        File.Copy(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "aw2-device.txt"), Path, True)
        Environment.SetEnvironmentVariable("AW2_DEVICE", Path)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        File.Delete(Path)
    End Sub
End Class
