' Stand-in for the company library's IP I/O module driver (NorthernApex.MicroIO), which cannot be
' had here. It speaks a plain line protocol over TCP (README: the module stand-in): the module
' reports "IN <index> <state>" and "INPUTS <register>", and the driver sends "RED <1|0>",
' "AMBER <1|0>", "GREEN <1|0>", "BLINK GREEN", "READY <1|0>" and "LED OFF".
Imports NorthernApex.Logger

Namespace NorthernApex.MicroIO

    ''' <summary>A change of the module's inputs. Index and State 255 mark the bulk form.</summary>
    Public Class InputChange

        Public Sub New(index As Byte, state As Byte, inputRegister As Integer)
            Me.Index = index
            Me.State = state
            Me.InputRegister = inputRegister
        End Sub

        Public ReadOnly Property Index As Byte
        Public ReadOnly Property State As Byte
        ''' <summary>All inputs as they now stand: bit i is input i.</summary>
        Public ReadOnly Property InputRegister As Integer

    End Class

    Public MustInherit Class IOControl
        Inherits LineDevice

        Public Delegate Sub ConnectionStatusChangedDelegate(sender As Object, isConnected As Boolean)
        Public Delegate Sub InputChangedDelegate(sender As Object, e As InputChange)

        Public Event ConnectionStatusChanged As ConnectionStatusChangedDelegate
        Public Event InputChanged As InputChangedDelegate

        Protected Sub New(address As String, port As Integer)
            MyBase.New(address, port)
        End Sub

        Protected Overrides Sub OnLinkChanged(isConnected As Boolean)
            RaiseEvent ConnectionStatusChanged(Me, isConnected)
        End Sub

        Protected Sub OnInputChanged(e As InputChange)
            RaiseEvent InputChanged(Me, e)
        End Sub

    End Class

    Public Class G120_IO
        Inherits IOControl

        Private mInputs As Integer

        Public Sub New(address As String, port As Integer)
            MyBase.New(address, port)
        End Sub

        Public Sub SetSLRed(isOn As Boolean)
            Send("RED " & If(isOn, 1, 0))
        End Sub

        Public Sub SetSLAmber(isOn As Boolean)
            Send("AMBER " & If(isOn, 1, 0))
        End Sub

        Public Sub SetSLGreen(isOn As Boolean)
            Send("GREEN " & If(isOn, 1, 0))
        End Sub

        Public Sub SetSLGreenBlink()
            Send("BLINK GREEN")
        End Sub

        Public Sub SetSystemReadyState(isReady As Boolean)
            Send("READY " & If(isReady, 1, 0))
        End Sub

        Public Sub LED_Off()
            Send("LED OFF")
        End Sub

        Protected Overrides Sub OnLine(line As String)
            Dim fields As String() = line.Trim().Split(" "c)
            Dim index, state As Byte
            Dim register As Integer
            If fields.Length = 3 AndAlso fields(0) = "IN" AndAlso Byte.TryParse(fields(1), index) AndAlso index < 32 AndAlso Byte.TryParse(fields(2), state) Then
                If state = 0 Then mInputs = mInputs And Not (1 << index) Else mInputs = mInputs Or (1 << index)
                OnInputChanged(New InputChange(index, state, mInputs))
            ElseIf fields.Length = 2 AndAlso fields(0) = "INPUTS" AndAlso Integer.TryParse(fields(1), register) Then
                mInputs = register
                OnInputChanged(New InputChange(255, 255, register))
            Else
                AppLogger.LogMsg(LogLevel.Warning, "G120_IO: line dropped", line)
            End If
        End Sub

    End Class

End Namespace
