Namespace My
Public Class StringUnobfuscate

    Public Shared Function US(ByVal sInput As String) As String
        Return UnObfuscateString(sInput)
    End Function

    Public Shared Function UnObfuscateString(ByVal sInput As String) As String
        Dim sOutput As String = ""
        Dim sHalfA As String = ""
        Dim sHalfB As String = ""

        Dim length As Integer = sInput.Length
        ' even holds length Mod 2, so it is 1 for odd lengths, where the middle character is
        ' emitted first.
        Dim even As Integer = length Mod 2
        Dim ihalf As Integer = length \ 2

        ' For example, "abcd" gives "dbca", and "abcde" gives "cebda".
        For i As Integer = ihalf + even To 1 Step -1
            If even = 0 Then sOutput += Mid$(sInput, i + ihalf, 1)
            sOutput += Mid$(sInput, i, 1)
            If even = 1 And (Not (i = 1)) Then sOutput += Mid$(sInput, i + ihalf, 1)
        Next

        Return sOutput
    End Function
End Class
End Namespace
