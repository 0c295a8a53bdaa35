Module Glass
    Public Sub EnableGlass()
        Dim rtaGlassEffect As New rtaGlassEffectsLib.rtaGlassEffect
        ' Major version 6 is Windows Vista; every later release has 6 or more.
        Dim isvistaorlater As Boolean = (Environment.OSVersion.Version.Major >= 6)
        rtaGlassEffect.TopBarSize = 122
        If isvistaorlater Then
            rtaGlassEffect.ShowEffect(Form_Main, Form_Main.Lblsyncit, Form_Main.Syncit_FormLogo)

        End If

    End Sub
End Module
