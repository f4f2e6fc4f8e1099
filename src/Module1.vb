' Declares managed entry points into a native library and holds module-wide globals. Each of the
' three shared calls passes four separate integer address parts and is bound to an exported symbol
' name in the DLL at a fixed path.
Imports System.Runtime.InteropServices

Public Class RoboTXT
    ''' <summary>
    ''' The library is loaded from this absolute path, so a missing file surfaces as
    ''' DllNotFoundException on the first call.
    ''' </summary>
    Public Const dllpath As String = "C:\Programme\RoboTXT_LIB\RoboTXT_v01.dll"

    Public Class TXT
        <Runtime.InteropServices.DllImport(dllpath, EntryPoint:="?SetDigitalAll@TXT@@QAEIHHHHHHHH@Z")> _
        Public Shared Function SetDigitalAll(ByVal Output As Integer, ByVal maxTime As Integer, ByVal Input1 As Integer, ByVal Input2 As Integer, ByVal IPa As Integer, ByVal IPb As Integer, ByVal IPc As Integer, ByVal IPd As Integer) As UInteger
        End Function

        <Runtime.InteropServices.DllImport(dllpath, EntryPoint:="?GetDigitalAll@TXT@@QAEIHHHH@Z")> _
        Public Shared Function GetDigitalAll(ByVal IPa As Integer, ByVal IPb As Integer, ByVal IPc As Integer, ByVal IPd As Integer) As UInteger
        End Function

        ''' <summary>
        ''' I1 marshalling reads a one-byte native return, so zero maps to False and any nonzero
        ''' byte to True.
        ''' </summary>
        <Runtime.InteropServices.DllImport(dllpath, EntryPoint:="?GetPicture@TXT@@QAE_NHHHH@Z")> _
        Public Shared Function GetPicture(ByVal IPa As Integer, ByVal IPb As Integer, ByVal IPc As Integer, ByVal IPd As Integer) As <MarshalAs(UnmanagedType.I1)> Boolean
        End Function
    End Class

End Class

Module Module1
    ''' <summary>
    ''' These public fields are shared mutable state visible program-wide, with no synchronisation.
    ''' </summary>
    Public globErgebnis As Boolean

    Public globIntIpAndresseA As Integer
    Public globIntIpAndresseB As Integer
    Public globIntIpAndresseC As Integer
    Public globIntIpAndresseD As Integer
    Public globJobSequenceNo As ULong
    Public globJobErrorRetry As Integer
    Public globJobErrorWait As Integer
    Public globJobActionID As Integer
End Module
