' Keeps SmartLicenseInfo records in a CollectionBase list, typed on adding and on reading by
' index.
Option Strict Off
Option Explicit On


Imports System
Public Class SmartLicenseInfoCollection
    Inherits CollectionBase
    Public Sub Add(ByVal aLicInfo As SmartLicenseInfo)
        List.Add(aLicInfo)
    End Sub
    Public Sub Remove(ByVal index As Integer)
        ' An out-of-range index shows a message box and returns without removing anything.
        If index > Count - 1 Or index < 0 Then
            System.Windows.Forms.MessageBox.Show("Index not valid!")
        Else
            List.RemoveAt(index)
        End If
    End Sub
    Default Public ReadOnly Property Item(ByVal index As Integer) As SmartLicenseInfo
        Get
            Return CType(List.Item(index), SmartLicenseInfo)
        End Get
    End Property

End Class
