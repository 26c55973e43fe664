Namespace Global.vposconf_lib
    ''' <summary>The configuration of one terminal.</summary>
    Public Class clsConfiguration
        Public Property MacID As String
        Public Property OutletCode As String
    End Class
End Namespace
