''' <summary>
''' Functions that several screens share.
''' </summary>
Module Utility

    ''' <summary>
    ''' Maps each listed ID onto one shared ID by exact text comparison, e.g. "1111" and "1040" both
    ''' give "1015".
    ''' </summary>
    Public Function SID(ByVal strUID As String) As String
        If strUID = "1040" Or strUID = "1111" Then
            Return "1015"

        ElseIf strUID = "1109" Or strUID = "1012" Then
            Return "1020"

        ElseIf strUID = "1023" Or strUID = "1024" Or strUID = "1056" Or strUID = "1064" Or strUID = "1141" Then
            Return "1021"

        ElseIf strUID = "1127" Then
            Return "1114"

        ElseIf strUID = "1090" Then
            Return "1022"
        Else
            ' Any unlisted ID, including an empty one, comes back unchanged.
            Return strUID
        End If

    End Function

End Module
