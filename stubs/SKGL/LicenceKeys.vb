' Stand-in for the SKGL licence-key library (SKGL.Validate: secretPhase, Key, IsValid): a key check that
' refuses every key, so the program's licence check (MainForm.LicenseValid) stays in force.
Namespace Global.SKGL
    Public Class Validate
        Public Property secretPhase As String = ""
        Public Property Key As String = ""
        ''' <summary>Always False: no key is accepted.</summary>
        Public ReadOnly Property IsValid As Boolean
            Get
                Return False
            End Get
        End Property
    End Class
End Namespace
