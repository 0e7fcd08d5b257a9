''' <summary>
''' Single shared method that forwards directly to the matching modPrv routine.
''' </summary>
Public Class Caka
Public Shared Sub ObezbediDekaE_SoodvetnaVerzija_ModPrv_Za_NajavaMetodIntegriran_Caka()
    modPrv.ObezbediDekaE_SoodvetnaVerzija_ModPrv_Za_NajavaMetodIntegriran()
End Sub

End Class
