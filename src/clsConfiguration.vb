Namespace Global.vposconf_lib
    ''' <summary>
    ''' Pairs a MAC ID with its outlet code in configuration answers.
    ''' </summary>
    Public Class clsConfiguration
        Public Property MacID As String
        Public Property OutletCode As String
    End Class
End Namespace
