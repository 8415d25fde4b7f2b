''' <summary>
''' The model forms that the product selector shows and that Operate talks to, one of each.
''' </summary>
Module ProductForms
    Friend p400 As New PwmcConfigForm
    Friend p402 As New PwmcConfigForm2
    Friend p205 As New PwmcControlForm
End Module
