''' <summary>
''' The modules this edition may use. The Basic edition has none of them: a form that needs one
''' offers the upgrade instead.
''' </summary>
Module MoSch
    Public Access_PatMedical As Boolean = False
    Public Access_Follow As Boolean = False
    Public Access_Insurance As Boolean = False
    Public Access_Providers As Boolean = False
End Module
