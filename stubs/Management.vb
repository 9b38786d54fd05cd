' Stand-in for System.Management (WMI), which Mono does not implement: ManagementClass throws
' NotImplementedException there. Only the members FrmMain.CheckOSVersion_Japanese calls; the one
' Win32_OperatingSystem instance reports OSLanguage as the LCID of the installed UI culture.
Imports System.Collections.Generic
Imports System.Globalization

Namespace Global.System.Management

    Public Class ManagementClass
        Private ReadOnly ClassName As String

        Public Sub New(ByVal path As String)
            ClassName = path
        End Sub

        Public Function GetInstances() As ManagementObjectCollection
            Dim instances As New ManagementObjectCollection
            If ClassName = "Win32_OperatingSystem" Then
                instances.Add(New ManagementObject With {.OSLanguage = CUInt(CultureInfo.InstalledUICulture.LCID)})
            End If
            Return instances
        End Function
    End Class

    Public Class ManagementObjectCollection
        Inherits List(Of ManagementObject)
    End Class

    Public Class ManagementObject
        Friend OSLanguage As UInteger

        Default Public ReadOnly Property Item(ByVal propertyName As String) As Object
            Get
                If propertyName = "OSLanguage" Then Return OSLanguage
                Return Nothing
            End Get
        End Property
    End Class

End Namespace
