Option Strict Off

Imports System.IO

' Stand-in for System.Management (WMI), which Mono does not implement: the members Form1.4.vb and
' frmRegisterC.vb use. "SELECT VolumeSerialNumber FROM Win32_LogicalDisk Where Name = 'C:'" (or
' Name = '', which is what Path.GetPathRoot("C:") gives under Mono) answers one object whose
' VolumeSerialNumber is this machine's identity from /etc/machine-id (or /var/lib/dbus/machine-id)
' as 8 upper-case hex digits. Any other query answers nothing.
Namespace Global.System.Management
    Public Class ManagementObjectSearcher
        Implements IDisposable

        Private ReadOnly Query As String

        Public Sub New(queryString As String)
            Query = queryString
        End Sub

        Public Function [Get]() As ManagementObjectCollection
            Dim Found As New ManagementObjectCollection
            Dim Drive As String = "SELECT VolumeSerialNumber FROM Win32_LogicalDisk Where Name = '"
            If Query = Drive & "C:'" Or Query = Drive & "'" Then
                For Each IdFile As String In New String() {"/etc/machine-id", "/var/lib/dbus/machine-id"}
                    If File.Exists(IdFile) Then
                        Dim Id As String = File.ReadAllText(IdFile).Trim()
                        If Id.Length >= 8 Then
                            Found.Items.Add(New ManagementObject("VolumeSerialNumber", Id.Substring(0, 8).ToUpperInvariant()))
                            Exit For
                        End If
                    End If
                Next
            End If
            Return Found
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub
    End Class

    Public Class ManagementObjectCollection
        Implements IEnumerable, IDisposable

        Friend ReadOnly Items As New List(Of ManagementObject)

        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return Items.GetEnumerator()
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub
    End Class

    Public Class ManagementObject
        Private ReadOnly Name As String
        Private ReadOnly Value As Object

        Friend Sub New(propertyName As String, propertyValue As Object)
            Name = propertyName
            Value = propertyValue
        End Sub

        Default Public ReadOnly Property Item(propertyName As String) As Object
            Get
                If propertyName = Name Then Return Value
                Return Nothing
            End Get
        End Property
    End Class
End Namespace
