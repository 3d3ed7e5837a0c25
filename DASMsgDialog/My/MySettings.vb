' Upgrades settings once, clearing and saving ShouldUpgrade so later constructions skip it.
Namespace My

Partial Friend NotInheritable Class MySettings

    Public Sub New()
        If ShouldUpgrade Then
            Upgrade()
            ShouldUpgrade = False
            Save()
        End If
    End Sub

End Class
End Namespace
