''' <summary>
''' With no As clauses, these constants take their literal types, String and Integer.
''' </summary>
Module modWebServicesAppData

    Public Const ProductID = "SLG4"
    Public Const LicenseAlgorithmNumber = 1944
    Public Const UnLicensedLimit = 1000

End Module
