' Stand-in for the company library's LLRPControl, the driver of an Impinj RFID reader, which cannot
' be had here. It speaks a plain line protocol over TCP port 5084 instead of LLRP (README: the reader
' stand-in): the reader's first line "READER <key>" ("READER" alone for an empty key) makes the control connected, it sends
' "CONFIG <ReaderMode> <Session> <SearchMode>", "ANTENNA CLEAR", "ANTENNA <port> <1|0> <txPower>
' <rxSensitivity>", "START" and "STOP", and the reader reports "TAG <epc hex> <antenna> <rssi>[ <tid hex>]".
Imports System.Globalization
Imports NorthernApex.Logger

Namespace NorthernApex

    ''' <summary>An EPC as read from a tag.</summary>
    Public Class EpcTag

        Private ReadOnly mHex As String

        Public Sub New(hex As String)
            mHex = hex.ToUpperInvariant()
        End Sub

        ''' <summary>The whole EPC as hex digits in capitals.</summary>
        Public Function GetHexStringFull() As String
            Return mHex
        End Function

    End Class

    Public Class LLRPControl
        Inherits LineDevice

        Private Const ReaderPort As Integer = 5084

        Public Enum CtrlState
            Idle
            Running
            Faulted
        End Enum

        Public Enum CtrlEventId
            EnableRead
        End Enum

        Public Delegate Sub ConnectionStatusChangedDelegate(isConnected As Boolean)
        Public Delegate Sub StatusChangeDelegate(sender As LLRPControl, state As CtrlState)
        Public Delegate Sub TagObservedDelegate(sender As Object, tags As ArrayList)

        Public Event ConnectionStatusChanged As ConnectionStatusChangedDelegate
        Public Event StatusChange As StatusChangeDelegate
        Public Event TagsObserved As TagObservedDelegate

        ''' <summary>The reader's operating mode, as chosen in the station's configuration.</summary>
        Public Class RFIDMode

            Public Enum RFIDModeIdentifier
                MaxThroughput
                HybridMode
                DenseReader_M4
                DenseReader_M8
                MaxMiller
                AutoSet
                AutoSet_Statid
                AutoSet_Static_Fast
                AutoSet_Static_DRM
            End Enum

            Public Enum RFIDSearchMode
                Reader_Selected
                Single_Target
                Dual_Target
                Single_Target_With_Suppression
            End Enum

            Public Enum RFIDSession
                Session0
                Session1
                Session2
                Session3
            End Enum

            Public Property ReaderMode As RFIDModeIdentifier
            Public Property SearchMode As RFIDSearchMode
            Public Property Session As RFIDSession

        End Class

        ''' <summary>One read of a tag.</summary>
        Public Class TagActivity

            Private ReadOnly mTid As String

            Public Sub New(epc As EpcTag, antenna As Integer, rssi As Double, tid As String)
                EPCTag = epc
                Me.Antenna = antenna
                Me.RSSI = rssi
                mTid = tid
            End Sub

            Public ReadOnly Property EPCTag As EpcTag
            Public ReadOnly Property Antenna As Integer
            Public ReadOnly Property RSSI As Double

            ''' <summary>The tag's TID as hex, or an empty string when the reader sent none.</summary>
            Public Function SerializedTIDString() As String
                Return mTid
            End Function

        End Class

        Private ReadOnly mAntennas As New Hashtable
        Private mConfigLine As String = ""
        Private mConnected As Boolean

        Public Sub New(address As String)
            MyBase.New(address, ReaderPort)
        End Sub

        ''' <summary>The key the reader gave in its READER line.</summary>
        Public ReadOnly Property ActivationKey As String = ""

        Public ReadOnly Property IsConnected As Boolean
            Get
                Return mConnected
            End Get
        End Property

        Public Sub SetRFIDConfig(readerMode As RFIDMode.RFIDModeIdentifier, session As RFIDMode.RFIDSession, searchMode As RFIDMode.RFIDSearchMode)
            mConfigLine = String.Join(" ", "CONFIG", readerMode, session, searchMode)
        End Sub

        Public Sub ClearAntennaConfiguration()
            SyncLock mAntennas
                mAntennas.Clear()
            End SyncLock
            Send("ANTENNA CLEAR")
        End Sub

        Public Sub SetAntennaConfiguration(port As Integer, enabled As Boolean, txPower As Double, rxSensitivity As Integer)
            SyncLock mAntennas
                If enabled Then mAntennas(port) = port Else mAntennas.Remove(port)
            End SyncLock
            Send(String.Format(CultureInfo.InvariantCulture, "ANTENNA {0} {1} {2} {3}", port, If(enabled, 1, 0), txPower, rxSensitivity))
        End Sub

        ''' <summary>The enabled antenna ports as configured, each keyed by its port number.</summary>
        Public Function GetAntennaList() As Hashtable
            SyncLock mAntennas
                Return CType(mAntennas.Clone(), Hashtable)
            End SyncLock
        End Function

        Public Sub EnableRead(eventId As CtrlEventId)
            Send("START")
            If mConnected Then RaiseEvent StatusChange(Me, CtrlState.Running)
        End Sub

        Public Sub DisableRead()
            Send("STOP")
            If mConnected Then RaiseEvent StatusChange(Me, CtrlState.Idle)
        End Sub

        Protected Overrides Sub OnLinkChanged(socketConnected As Boolean)
            If Not socketConnected AndAlso mConnected Then
                mConnected = False
                RaiseEvent ConnectionStatusChanged(False)
            End If
        End Sub

        Protected Overrides Sub OnLine(line As String)
            Dim fields As String() = line.Trim().Split(" "c)
            Dim antenna As Integer
            Dim rssi As Double
            If Not mConnected AndAlso fields.Length <= 2 AndAlso fields(0) = "READER" Then
                _ActivationKey = If(fields.Length = 2, fields(1), "")
                mConnected = True
                Send(mConfigLine)
                RaiseEvent ConnectionStatusChanged(True)
                RaiseEvent StatusChange(Me, CtrlState.Idle)
            ElseIf mConnected AndAlso (fields.Length = 4 OrElse fields.Length = 5) AndAlso fields(0) = "TAG" AndAlso
                    IsHex(fields(1)) AndAlso Integer.TryParse(fields(2), antenna) AndAlso
                    Double.TryParse(fields(3), NumberStyles.Float, CultureInfo.InvariantCulture, rssi) AndAlso
                    (fields.Length = 4 OrElse IsHex(fields(4))) Then
                Dim tid As String = If(fields.Length = 5, fields(4).ToUpperInvariant(), "")
                Dim tags As New ArrayList From {New TagActivity(New EpcTag(fields(1)), antenna, rssi, tid)}
                RaiseEvent TagsObserved(Me, tags)
            Else
                AppLogger.LogMsg(LogLevel.Warning, "LLRPControl: line dropped", line)
            End If
        End Sub

        Private Shared Function IsHex(text As String) As Boolean
            Return text.Length > 0 AndAlso text.All(AddressOf Uri.IsHexDigit)
        End Function

    End Class

End Namespace
