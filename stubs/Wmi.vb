' Stand-in for the Windows WMI service, which does not exist here. Frmacceso.CpuId calls
' GetObject("winmgmts:...") and ExecQuery("Select * from Win32_Processor"); this Module of the
' program's namespace is found before Visual Basic's own GetObject, answers that moniker with an
' object whose query yields this machine's processors (from /proc/cpuinfo), each with a
' ProcessorId, and hands any other call on to Visual Basic's GetObject.
Public Module Wmi

    Public Function GetObject(Optional PathName As String = Nothing, Optional [Class] As String = Nothing) As Object
        If PathName IsNot Nothing AndAlso PathName.StartsWith("winmgmts:", StringComparison.OrdinalIgnoreCase) Then
            Return New WmiService
        End If
        Return Microsoft.VisualBasic.Interaction.GetObject(PathName, [Class])
    End Function

    Public Class WmiService
        Public Function ExecQuery(query As String) As Object
            If Not query.Trim().Equals("Select * from Win32_Processor", StringComparison.OrdinalIgnoreCase) Then
                Throw New NotSupportedException(query)
            End If
            Dim processors As New List(Of Win32Processor)
            Dim current As Win32Processor = Nothing
            For Each line In IO.File.ReadAllLines("/proc/cpuinfo")
                Dim parts = line.Split(New Char() {":"c}, 2)
                If parts.Length < 2 Then Continue For
                Dim key = parts(0).Trim()
                Dim value = parts(1).Trim()
                If key = "processor" Then
                    current = New Win32Processor
                    processors.Add(current)
                ElseIf current IsNot Nothing Then
                    current.Fields(key) = value
                End If
            Next
            Return processors
        End Function
    End Class

    ' WMI's ProcessorId is the CPUID signature and feature flags; here it is made of the same
    ' facts as /proc/cpuinfo tells them: vendor, family, model, stepping and the flags.
    Public Class Win32Processor
        Public ReadOnly Fields As New Dictionary(Of String, String)

        Public ReadOnly Property ProcessorId As String
            Get
                Dim facts = String.Join("|", {"vendor_id", "cpu family", "model", "stepping", "flags"}.Select(Function(k) If(Fields.ContainsKey(k), Fields(k), "")))
                Using sha = Security.Cryptography.SHA1.Create()
                    Dim hash = sha.ComputeHash(Text.Encoding.ASCII.GetBytes(facts))
                    Return BitConverter.ToString(hash, 0, 8).Replace("-", "")
                End Using
            End Get
        End Property
    End Class
End Module
