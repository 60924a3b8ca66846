Namespace AlraTro
    ''' <summary>
    ''' Reseller.xml beside the program (ResellerDoc / ResellerSite) names the site that Buy Now
    ''' opens, without "http://". Without the file the vendor's own site is used.
    ''' </summary>
    Public Class clsReseller
        Inherits clsSettingDoc

        Public Function ResellerSite(ByVal FileName As String) As String
            LoadDoc(FileName, "ResellerDoc")
            Return GetSettingNode("ResellerSite", "www.vendor.example")
        End Function
    End Class
End Namespace
