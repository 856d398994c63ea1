Imports System.Text
Imports System.IO
Imports System.Runtime.InteropServices

Module Pathing
    
    ''' <summary>
    ''' The function determines what is the UNC path from a mapped drive.
    ''' </summary>
    ''' <param name="localName">A string specifying the name of the local device. It can be specified with or without the colon (:), for example, "F" or "F:".</param>
    ''' <param name="remoteName">A StringBuilder to store the returned remote name.</param>
    ''' <param name="length">The length of the remoteName parameter.</param>
    <DllImport("mpr.dll", EntryPoint:="WNetGetConnection", CharSet:=CharSet.Unicode, SetLastError:=True)> _
    Public Function WNetGetConnection(<MarshalAs(UnmanagedType.LPTStr)> ByVal localName As String, <MarshalAs(UnmanagedType.LPTStr)> ByVal remoteName As StringBuilder, ByRef length As Integer) As Integer
    End Function


    ''' <summary>
    ''' The function returns a UNC path from a string that has a drive specified .
    ''' </summary>
    ''' <param name="originalPath">String that has a drive specified. (Ex: Z:\CR80_AMB\ARCHY  )</param>
    ''' <returns>String with network path</returns>
    ''' <remarks>Need to add a reference to System.Text , System.IO and System.Runtime.InteropServices</remarks>
    Public Function GetUNCPath2(originalPath As String) As String
        Dim sb As New StringBuilder(512)
        ' The buffer length is in characters because the call is Unicode, and it is passed by
        ' reference.
        Dim size As Integer = sb.Capacity

        If originalPath.Length >= 2 AndAlso originalPath(1) = ":"c Then
            Dim driveLetter As Char = originalPath.Chars(0)
            If (driveLetter >= "a"c AndAlso driveLetter <= "z"c) OrElse (driveLetter >= "A"c AndAlso driveLetter <= "Z"c) Then

                ' Pass only "Z:"; any nonzero result, such as a local or unmapped drive, falls
                ' through and returns the path unchanged.
                Dim error2 As Integer = WNetGetConnection(originalPath.Substring(0, 2), sb, size)
                If error2 = 0 Then
                    Dim di As New DirectoryInfo(originalPath)
                    ' Strip the drive root so only the relative part is kept: "Z:\CR80_AMB\ARCHY"
                    ' has root "Z:\" (3 characters), leaving "CR80_AMB\ARCHY".
                    Dim dirName As String = Path.GetFullPath(originalPath).Substring(Path.GetPathRoot(Path.GetFullPath(originalPath)).Length)
                    Return Path.Combine(sb.ToString().Trim(), dirName)
                End If
            End If
        End If

        Return originalPath
    End Function

End Module
