' Stand-in for the maker's update service, which can't be reached. It looks the product up in
' LatestVersions.txt beside the program: one "product name=newest version" line a product.
Imports System.IO

Namespace Landaren
    Public Class CheckUpdates
        Public Function GetLatestVersion(ByVal productName As String) As String
            Dim listPath As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "LatestVersions.txt")
            For Each line As String In File.ReadAllLines(listPath)
                Dim parts() As String = line.Split("="c)
                If parts.Length = 2 AndAlso parts(0).Trim() = productName Then Return parts(1).Trim()
            Next
            Return ""
        End Function
    End Class
End Namespace
