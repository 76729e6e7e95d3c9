Imports System.IO
Imports System.Security.Cryptography

''' <summary>
''' Overwrites a file in place by one of the published wiping methods. Each pass writes the whole
''' length of the file with its pattern repeated (Nothing stands for random bytes) and is flushed
''' to disk. ShredProcess reports the percentage done across all passes. The file is not deleted
''' here: ShredFile does that.
''' </summary>
Public Class clsSecureDeletion
    ''' <summary>
    ''' Set to True to stop the running method; it then raises ShredCancel.
    ''' </summary>
    Public Shared StopShred As Boolean = False

    Public Event ShredProcess(ByVal Current As Byte)
    Public Event ShredComplete()
    Public Event ShredError()
    Public Event ShredCancel()

    Private Shared ReadOnly Zeros As Byte() = {&H0}
    Private Shared ReadOnly Ones As Byte() = {&HFF}
    Private Shared ReadOnly RandomBytes As Byte() = Nothing

    ''' <summary>
    ''' Gutmann's 35 passes: 4 random, 27 fixed patterns, 4 random.
    ''' </summary>
    Private Shared ReadOnly GutmannPasses As Byte()() = {
        RandomBytes, RandomBytes, RandomBytes, RandomBytes,
        New Byte() {&H55}, New Byte() {&HAA},
        New Byte() {&H92, &H49, &H24}, New Byte() {&H49, &H24, &H92}, New Byte() {&H24, &H92, &H49},
        New Byte() {&H0}, New Byte() {&H11}, New Byte() {&H22}, New Byte() {&H33},
        New Byte() {&H44}, New Byte() {&H55}, New Byte() {&H66}, New Byte() {&H77},
        New Byte() {&H88}, New Byte() {&H99}, New Byte() {&HAA}, New Byte() {&HBB},
        New Byte() {&HCC}, New Byte() {&HDD}, New Byte() {&HEE}, New Byte() {&HFF},
        New Byte() {&H92, &H49, &H24}, New Byte() {&H49, &H24, &H92}, New Byte() {&H24, &H92, &H49},
        New Byte() {&H6D, &HB6, &HDB}, New Byte() {&HB6, &HDB, &H6D}, New Byte() {&HDB, &H6D, &HB6},
        RandomBytes, RandomBytes, RandomBytes, RandomBytes}

    ''' <summary>
    ''' ShredFile names the file here and again in the method it calls; the method's path is the
    ''' one that is overwritten.
    ''' </summary>
    Public Sub New(ByVal FilePath As String)
    End Sub

    ''' <summary>One pass of zeros.</summary>
    Public Sub Simple_Overwrite(ByVal FilePath As String)
        Overwrite(FilePath, Zeros)
    End Sub

    ''' <summary>HMG IS5 Baseline: one pass of zeros.</summary>
    Public Sub British_HMG_IS5_Base_Line(ByVal FilePath As String)
        Overwrite(FilePath, Zeros)
    End Sub

    ''' <summary>GOST P50739-95: zeros, then random bytes.</summary>
    Public Sub Russian_GOST_P50739(ByVal FilePath As String)
        Overwrite(FilePath, Zeros, RandomBytes)
    End Sub

    ''' <summary>AFSSI-5020: zeros, ones, then random bytes.</summary>
    Public Sub US_Air_Force_5020(ByVal FilePath As String)
        Overwrite(FilePath, Zeros, Ones, RandomBytes)
    End Sub

    ''' <summary>HMG IS5 Enhanced: zeros, ones, then random bytes.</summary>
    Public Sub British_HMG_IS5_Enhanced(ByVal FilePath As String)
        Overwrite(FilePath, Zeros, Ones, RandomBytes)
    End Sub

    ''' <summary>DoD 5220.22-M: a character (zeros), its complement (ones), then random bytes.</summary>
    Public Sub US_DOD_5220_22_M(ByVal FilePath As String)
        Overwrite(FilePath, Zeros, Ones, RandomBytes)
    End Sub

    ''' <summary>AR 380-19: random bytes, a character (zeros), then its complement (ones).</summary>
    Public Sub US_Army_AR380_19(ByVal FilePath As String)
        Overwrite(FilePath, RandomBytes, Zeros, Ones)
    End Sub

    ''' <summary>VSITR: zeros and ones in turn over six passes, then &amp;HAA.</summary>
    Public Sub German_VSITR(ByVal FilePath As String)
        Overwrite(FilePath, Zeros, Ones, Zeros, Ones, Zeros, Ones, New Byte() {&HAA})
    End Sub

    ''' <summary>RCMP TSSIT OPS-II: zeros and ones in turn over six passes, then random bytes.</summary>
    Public Sub Canadian_RCMP_TSSIT_OPS_II(ByVal FilePath As String)
        Overwrite(FilePath, Zeros, Ones, Zeros, Ones, Zeros, Ones, RandomBytes)
    End Sub

    ''' <summary>DoD 5220.22-M ECE: the three passes of 5220.22-M (E), one random pass (C), then E again.</summary>
    Public Sub US_DOD_5220_22_M_E_C_E(ByVal FilePath As String)
        Overwrite(FilePath, Zeros, Ones, RandomBytes, RandomBytes, Zeros, Ones, RandomBytes)
    End Sub

    ''' <summary>Schneier: ones, zeros, then five passes of random bytes.</summary>
    Public Sub Bruce_Schneier(ByVal FilePath As String)
        Overwrite(FilePath, Ones, Zeros, RandomBytes, RandomBytes, RandomBytes, RandomBytes, RandomBytes)
    End Sub

    ''' <summary>
    ''' Gutmann Lite: the first ten of Gutmann's passes (four random, &amp;H55, &amp;HAA, the three
    ''' rotations of 92 49 24, and zeros).
    ''' </summary>
    Public Sub Peter_Gutmann_Lite(ByVal FilePath As String)
        Overwrite(FilePath, GutmannPasses.Take(10).ToArray())
    End Sub

    ''' <summary>Gutmann: all 35 passes.</summary>
    Public Sub Gutmann(ByVal FilePath As String)
        Overwrite(FilePath, GutmannPasses)
    End Sub

    Private Sub Overwrite(ByVal FilePath As String, ByVal ParamArray Passes As Byte()())
        Try
            Using Stream As New FileStream(FilePath, FileMode.Open, FileAccess.Write, FileShare.None), Rng As New RNGCryptoServiceProvider()
                ' 65535 is a multiple of every pattern's length, so a pattern runs on unbroken from
                ' one block to the next.
                Dim Buffer(65534) As Byte
                Dim Length As Long = Stream.Length
                Dim Done As Long = 0
                RaiseEvent ShredProcess(0)
                For Each Pattern As Byte() In Passes
                    If Pattern IsNot Nothing Then
                        For i As Integer = 0 To Buffer.Length - 1
                            Buffer(i) = Pattern(i Mod Pattern.Length)
                        Next
                    End If
                    Stream.Position = 0
                    Do While Stream.Position < Length
                        If StopShred Then
                            RaiseEvent ShredCancel()
                            Return
                        End If
                        If Pattern Is Nothing Then Rng.GetBytes(Buffer)
                        Dim Count As Integer = CInt(Math.Min(Buffer.Length, Length - Stream.Position))
                        Stream.Write(Buffer, 0, Count)
                        Done += Count
                        RaiseEvent ShredProcess(CByte(Done * 100 \ (Length * Passes.Length)))
                    Loop
                    Stream.Flush(True)
                Next
            End Using
            RaiseEvent ShredProcess(100)
            RaiseEvent ShredComplete()
        Catch
            RaiseEvent ShredError()
        End Try
    End Sub
End Class
