' Stand-in for WMI (System.Management), which Mono lacks, with only what MD2xp's FindPorts calls.
' It answers two queries from the machine's parallel ports as Linux lists them in /proc/ioports
' ("parport" ranges), or in the file the environment setting WMI_IOPORTS names:
'   Win32_ParallelPort: Name and PnPDeviceID of each port;
'   Win32_PnPAllocatedResource: the port's device in Dependent, and its first address (decimal)
'   as StartingAddress="..." in Antecedent.
' Any other class answers no objects.
Imports System.IO
Imports System.Text.RegularExpressions

Public Class ObjectQuery
    Friend ReadOnly Text As String

    Public Sub New(ByVal Query As String)
        Text = Query
    End Sub
End Class

Public Class ManagementObject
    Private ReadOnly Properties As New Dictionary(Of String, Object)(StringComparer.OrdinalIgnoreCase)

    Friend Sub New(ByVal ParamArray NamesAndValues() As String)
        For I = 0 To NamesAndValues.Length - 1 Step 2
            Properties(NamesAndValues(I)) = NamesAndValues(I + 1)
        Next
    End Sub

    Default Public ReadOnly Property Item(ByVal Name As String) As Object
        Get
            Return If(Properties.ContainsKey(Name), Properties(Name), Nothing)
        End Get
    End Property
End Class

Public Class ManagementObjectSearcher
    Private ReadOnly Query As ObjectQuery

    Public Sub New(ByVal Query As ObjectQuery)
        Me.Query = Query
    End Sub

    Public Function [Get]() As List(Of ManagementObject)
        Dim Found As New List(Of ManagementObject)
        Dim ClassName = Query.Text.Trim().Split(" "c).Last()
        Dim Listing = If(Environment.GetEnvironmentVariable("WMI_IOPORTS"), "/proc/ioports")
        Dim Seen As New HashSet(Of String)
        For Each Line In File.ReadAllLines(Listing)
            Dim Range = Regex.Match(Line, "^\s*([0-9a-fA-F]+)-[0-9a-fA-F]+\s*:\s*(parport\S*)")
            If Not Range.Success OrElse Not Seen.Add(Range.Groups(2).Value) Then Continue For
            Dim Name = Range.Groups(2).Value
            Dim DeviceID = "LPT\" & Name.ToUpperInvariant()
            If ClassName.Equals("Win32_ParallelPort", StringComparison.OrdinalIgnoreCase) Then
                Found.Add(New ManagementObject("Name", Name, "PnPDeviceID", DeviceID))
            ElseIf ClassName.Equals("Win32_PnPAllocatedResource", StringComparison.OrdinalIgnoreCase) Then
                Found.Add(New ManagementObject(
                    "Dependent", "\\localhost\root\cimv2:Win32_PnPEntity.DeviceID=""" & DeviceID.Replace("\", "\\") & """",
                    "Antecedent", "\\localhost\root\cimv2:Win32_PortResource.StartingAddress=""" & Convert.ToInt32(Range.Groups(1).Value, 16) & """"))
            End If
        Next
        Return Found
    End Function
End Class
