' Stand-in for CabineTRACK.DorreLio.TagStructure, the library that reads a DorreLio128 EPC, which
' cannot be had here. The layout (32 hex digits, counted from 1): 1-2 "D1"; 3 FilterValue; 4 TagType;
' 5-11 JobNbr (7 decimal digits); 12-13 AssemblyPrefix (a letter by its ASCII code in hex); 14-18
' AssemblySuffix (5 decimal digits); 19-22 Component (4 decimal digits); 23-24 HeightIN, 25-26
' Height32nd, 27-28 WidthIN, 29-30 Width32nd (hex bytes, 32nds below 32); 31-32 "00".
Imports System.Globalization

Namespace CabineTRACK.DorreLio.TagStructure

    Public Enum Tag_Types
        Console = 1
        StationAndValet = 2
        Alarm = 3
        Handset = 4
    End Enum

    Public NotInheritable Class DorreLio128Factory

        Friend Shared Registered As Boolean

        Private Sub New()
        End Sub

        ''' <summary>Registers the DorreLio128 structure, so that tags can be converted to it.</summary>
        Public Shared Sub Register()
            Registered = True
        End Sub

    End Class

    Public Class DorreLio128

        Public Property FilterValue As Integer
        Public Property TagType As Tag_Types
        Public Property JobNbr As String
        Public Property AssemblyPrefix As Char
        Public Property AssemblySuffix As String
        Public Property Component As String
        Public Property HeightIN As Integer
        Public Property Height32nd As Integer
        Public Property WidthIN As Integer
        Public Property Width32nd As Integer

        ''' <summary>
        ''' The tag that the hex EPC holds, or Nothing before DorreLio128Factory.Register and for any
        ''' hex that is not the DorreLio128 layout.
        ''' </summary>
        Public Shared Function TryConvertTagHexToDorreLio128(hex As String) As DorreLio128
            If Not DorreLio128Factory.Registered OrElse hex Is Nothing OrElse hex.Length <> 32 OrElse Not hex.All(AddressOf Uri.IsHexDigit) Then Return Nothing
            hex = hex.ToUpperInvariant()
            Dim prefix As Integer = HexByte(hex, 12)
            Dim tag As New DorreLio128 With {
                .FilterValue = HexByte(hex, 3, 1),
                .TagType = CType(HexByte(hex, 4, 1), Tag_Types),
                .JobNbr = Digits(hex, 5, 7),
                .AssemblyPrefix = ChrW(prefix),
                .AssemblySuffix = Digits(hex, 14, 5),
                .Component = Digits(hex, 19, 4),
                .HeightIN = HexByte(hex, 23),
                .Height32nd = HexByte(hex, 25),
                .WidthIN = HexByte(hex, 27),
                .Width32nd = HexByte(hex, 29)}
            If Not hex.StartsWith("D1") OrElse Not hex.EndsWith("00") OrElse Not Char.IsLetter(tag.AssemblyPrefix) OrElse prefix > 127 OrElse
                    tag.JobNbr Is Nothing OrElse tag.AssemblySuffix Is Nothing OrElse tag.Component Is Nothing OrElse
                    tag.Height32nd >= 32 OrElse tag.Width32nd >= 32 Then
                Return Nothing
            End If
            Return tag
        End Function

        ''' <summary>The hex digits from 1-based position start on, as a number.</summary>
        Private Shared Function HexByte(hex As String, start As Integer, Optional length As Integer = 2) As Integer
            Return Integer.Parse(hex.Substring(start - 1, length), NumberStyles.HexNumber)
        End Function

        ''' <summary>The digits from 1-based position start on as written, or Nothing where one is not decimal.</summary>
        Private Shared Function Digits(hex As String, start As Integer, length As Integer) As String
            Dim text As String = hex.Substring(start - 1, length)
            Return If(text.All(AddressOf Char.IsDigit), text, Nothing)
        End Function

    End Class

End Namespace
