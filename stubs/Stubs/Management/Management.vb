' Stand-in for System.Management (WMI), whose searcher throws NotImplementedException under Mono:
' ManagementObjectSearcher(scope, query).Get(), ManagementObject and ManagementException, answering
' "SELECT * FROM Win32_PnPEntity WHERE DeviceID LIKE '...'" from the CSR8670 stand-in.
Imports System.Text.RegularExpressions

Namespace System.Management

    Public Class ManagementException
        Inherits SystemException

        Public Sub New(message As String)
            MyBase.New(message)
        End Sub
    End Class

    Public Class ManagementObject
        Private ReadOnly props As Dictionary(Of String, Object)

        Friend Sub New(props As Dictionary(Of String, Object))
            Me.props = New Dictionary(Of String, Object)(props, StringComparer.OrdinalIgnoreCase)
        End Sub

        Default Public ReadOnly Property Item(propertyName As String) As Object
            Get
                If Not props.ContainsKey(propertyName) Then Throw New ManagementException("Not found")
                Return props(propertyName)
            End Get
        End Property

        ''' <summary>The object's path, as WMI gives it.</summary>
        Public Overrides Function ToString() As String
            Return "\\" & Environment.MachineName & "\root\CIMV2:Win32_PnPEntity.DeviceID=""" & props("DeviceID").ToString().Replace("\", "\\") & """"
        End Function
    End Class

    Public Class ManagementObjectSearcher
        Private ReadOnly scope As String
        Private ReadOnly query As String

        Public Sub New(scope As String, queryString As String)
            Me.scope = scope
            Me.query = queryString
        End Sub

        ''' <summary>The PnP entities whose DeviceID is LIKE the query's pattern (% any text, _ any
        ''' character, \ escaping); ManagementException for another namespace or query.</summary>
        Public Function [Get]() As List(Of ManagementObject)
            If Not scope.Equals("root\CIMV2", StringComparison.OrdinalIgnoreCase) Then Throw New ManagementException("Invalid namespace")
            Dim m As Match = Regex.Match(query, "^\s*SELECT \* FROM Win32_PnPEntity WHERE DeviceID like '((?:[^'\\]|\\.)*)'\s*$", RegexOptions.IgnoreCase)
            If Not m.Success Then Throw New ManagementException("Invalid query")
            Dim pattern As String = "^" & Regex.Replace(m.Groups(1).Value, "\\(.)|%|_|[^%_\\]", Function(c) If(c.Value = "%", ".*", If(c.Value = "_", ".", Regex.Escape(If(c.Groups(1).Success, c.Groups(1).Value, c.Value))))) & "$"
            Dim result As New List(Of ManagementObject)
            Dim dev As CSR8670 = CSR8670.Device
            If Regex.IsMatch(dev.DeviceID, pattern, RegexOptions.IgnoreCase Or RegexOptions.Singleline) Then
                result.Add(New ManagementObject(New Dictionary(Of String, Object) From {{"DeviceID", dev.DeviceID}, {"Status", dev.Status}}))
            End If
            Return result
        End Function
    End Class

End Namespace
