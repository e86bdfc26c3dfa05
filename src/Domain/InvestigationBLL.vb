Namespace Cylaza.Sysatro.CAS.Domain

    Public Class InvestigationBLL
    End Class

    Public Class InsuranceBLL
    End Class

End Namespace
