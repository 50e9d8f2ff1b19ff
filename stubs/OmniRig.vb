' Stand-in for OmniRig, the Windows COM server that drives radios (see the README). It drives no
' radio: each call the program makes is printed on standard output, with the rig and its value.
Imports System.Runtime.InteropServices

Namespace OmniRig

    <ProgId("OmniRig.OmniRigX")>
    Public Class OmniRigX
        ' The program refuses an engine below 257.
        Public ReadOnly Property InterfaceVersion As Integer = 257
        Public ReadOnly Property Rig1 As New RigX("Rig1")
        Public ReadOnly Property Rig2 As New RigX("Rig2")
    End Class

    Public Class RigX
        Private ReadOnly name As String
        Private modeValue As Integer

        Friend Sub New(name As String)
            Me.name = name
        End Sub

        ' Tunes the rig to one frequency in Hz for receive and transmit.
        Public Sub SetSimplexMode(frequency As Integer)
            Console.WriteLine("OmniRig " & name & ": SetSimplexMode " & frequency)
        End Sub

        Public Property Mode As Integer
            Get
                Return modeValue
            End Get
            Set(value As Integer)
                modeValue = value
                Console.WriteLine("OmniRig " & name & ": Mode " & value)
            End Set
        End Property
    End Class
End Namespace
