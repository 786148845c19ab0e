' Stand-in for Windows' scripting COM component (Scripting.FileSystemObject), which can't be had
' here. generate_tree_view uses it to name the drives under My Computer; this hands the work on to
' System.IO.DriveInfo.
Namespace Scripting
    Public Enum DriveTypeConst
        UnknownType = 0
        Removable = 1
        Fixed = 2
        Remote = 3
        CDRom = 4
        RamDisk = 5
    End Enum

    Public Class FileSystemObject
        ' The drive whose root is root, such as "C:\".
        Public Function Drives(ByVal root As String) As Drive
            Return New Drive(New System.IO.DriveInfo(root))
        End Function
    End Class

    Public Class Drive
        Private ReadOnly info As System.IO.DriveInfo

        Friend Sub New(ByVal info As System.IO.DriveInfo)
            Me.info = info
        End Sub

        Public ReadOnly Property DriveType() As DriveTypeConst
            Get
                Select Case info.DriveType
                    Case System.IO.DriveType.Removable
                        Return DriveTypeConst.Removable
                    Case System.IO.DriveType.Fixed
                        Return DriveTypeConst.Fixed
                    Case System.IO.DriveType.Network
                        Return DriveTypeConst.Remote
                    Case System.IO.DriveType.CDRom
                        Return DriveTypeConst.CDRom
                    Case System.IO.DriveType.Ram
                        Return DriveTypeConst.RamDisk
                    Case Else
                        Return DriveTypeConst.UnknownType
                End Select
            End Get
        End Property

        ' The letter of a root such as "C:\"; empty for a root that has none, such as "/".
        Public ReadOnly Property DriveLetter() As String
            Get
                If info.Name.Length >= 2 AndAlso info.Name.Chars(1) = ":"c Then
                    Return info.Name.Substring(0, 1)
                End If
                Return ""
            End Get
        End Property

        ' Throws for a drive with no medium in it.
        Public ReadOnly Property VolumeName() As String
            Get
                If Not info.IsReady Then
                    Throw New System.IO.IOException("The device is not ready: " & info.Name)
                End If
                Return info.VolumeLabel
            End Get
        End Property
    End Class
End Namespace
