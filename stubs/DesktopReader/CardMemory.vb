' Stand-in for the USB desktop card reader's library (namespace DesktopReader). This file keeps
' the memory of the cards that have been on the reader: one text file per card UID, so a card
' written in one job reads back in the next job and the next run.
Imports System.IO

Namespace DesktopReader

    ''' <summary>
    ''' The memory of one card. A Classic card is its list of 16-byte blocks, sector trailers
    ''' included; a DESFire card is its applications, each with one key and its files.
    ''' </summary>
    Friend Class CardMemory

        Friend Class DesfireApplication
            Friend KeyNo As Byte
            Friend Key As Byte()
            Friend ReadOnly Files As New SortedDictionary(Of Byte, Byte())
        End Class

        Friend Const Classic1K As String = "classic1k"
        Friend Const Classic4K As String = "classic4k"
        Friend Const DESFire As String = "desfire"

        Friend ReadOnly Kind As String
        Friend ReadOnly UID As Byte()
        Friend ReadOnly Blocks As New List(Of Byte())
        Friend ReadOnly Apps As New SortedDictionary(Of String, DesfireApplication)
        Private ReadOnly FileName As String

        ''' <summary>
        ''' Reads the card's file from the folder. A card never seen before, or seen as another
        ''' kind, starts blank: Classic blocks zero and every trailer with key A and key B FF..FF
        ''' and the transport access bits FF 07 80; DESFire with no application.
        ''' </summary>
        Friend Sub New(folder As String, kind As String, uid As Byte())
            Me.Kind = kind
            Me.UID = uid
            FileName = Path.Combine(folder, ToHex(uid) & ".card")
            Dim lines As String() = If(File.Exists(FileName), File.ReadAllLines(FileName), New String() {})
            If lines.Length > 0 AndAlso lines(0) = "kind " & kind Then
                For Each line In lines.Skip(1)
                    Dim parts = line.Split(" "c)
                    Select Case parts(0)
                        Case "block"
                            Blocks.Add(FromHex(parts(2)))
                        Case "app"
                            Apps(parts(1)) = New DesfireApplication With {.KeyNo = CByte(parts(2)), .Key = FromHex(parts(3))}
                        Case "file"
                            Apps(parts(1)).Files(CByte(parts(2))) = FromHex(parts(3))
                    End Select
                Next
            ElseIf kind <> DESFire Then
                For sector = 0 To SectorCount - 1
                    For block = 0 To BlockCount(sector) - 1
                        Blocks.Add(New Byte(15) {})
                    Next
                    Blocks(TrailerIndex(sector)) = {&HFF, &HFF, &HFF, &HFF, &HFF, &HFF, &HFF, &H7, &H80, &H69, &HFF, &HFF, &HFF, &HFF, &HFF, &HFF}
                Next
                ' Block 0 is the maker's block: the UID, its check byte and the card's type byte.
                Array.Copy(uid, Blocks(0), uid.Length)
                Blocks(0)(uid.Length) = uid.Aggregate(Function(a, b) a Xor b)
                Blocks(0)(uid.Length + 1) = CByte(CardType)
            End If
        End Sub

        ''' <summary>The type ReadCardID reports (ConstantsUSB.MifareTypes).</summary>
        Friend ReadOnly Property CardType As Integer
            Get
                Select Case Kind
                    Case Classic1K
                        Return ConstantsUSB.MifareTypes.One_1k
                    Case Classic4K
                        Return ConstantsUSB.MifareTypes.One_4k
                    Case Else
                        Return ConstantsUSB.MifareTypes.DesFire_EV1
                End Select
            End Get
        End Property

        ''' <summary>1K: 16 sectors of 4 blocks. 4K: 32 sectors of 4 blocks, then 8 of 16.</summary>
        Friend ReadOnly Property SectorCount As Integer
            Get
                Return If(Kind = Classic1K, 16, 40)
            End Get
        End Property

        Friend Function BlockCount(sector As Integer) As Integer
            Return If(sector < 32, 4, 16)
        End Function

        Friend Function FirstBlock(sector As Integer) As Integer
            Return If(sector < 32, sector * 4, 128 + (sector - 32) * 16)
        End Function

        Friend Function TrailerIndex(sector As Integer) As Integer
            Return FirstBlock(sector) + BlockCount(sector) - 1
        End Function

        Friend Sub Save()
            Dim lines As New List(Of String) From {"kind " & Kind}
            For i = 0 To Blocks.Count - 1
                lines.Add($"block {i} {ToHex(Blocks(i))}")
            Next
            For Each app In Apps
                lines.Add($"app {app.Key} {app.Value.KeyNo} {ToHex(app.Value.Key)}")
                For Each f In app.Value.Files
                    lines.Add($"file {app.Key} {f.Key} {ToHex(f.Value)}")
                Next
            Next
            Directory.CreateDirectory(Path.GetDirectoryName(FileName))
            File.WriteAllLines(FileName, lines)
        End Sub

        Friend Shared Function ToHex(data As Byte()) As String
            Return BitConverter.ToString(data).Replace("-", "")
        End Function

        Friend Shared Function FromHex(text As String) As Byte()
            Return Enumerable.Range(0, text.Length \ 2).Select(Function(i) Convert.ToByte(text.Substring(i * 2, 2), 16)).ToArray
        End Function

    End Class

End Namespace
