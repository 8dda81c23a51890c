''' <summary>
''' Checks a fixed list of fourteen module names against a BELDEMEX.SmartLicenseReader to decide
''' whether any licence is active, and publishes that reader's details to the shared
''' SmartLicenseReader copy. Instance hands out one lazily created object. Each
''' IsAnySmartLicenseActive call builds a fresh library reader, keeps it in FSLRLicenseReader and
''' checks the names. It then refreshes the shared copy before returning.
''' </summary>
Public Class SmartLicenseInfo

    Private Shared FInstance As SmartLicenseInfo
    Private FSLRLicenseReader As BELDEMEX.SmartLicenseReader   ' SmartLicenseReader from dll

    Public Shared Function Instance() As SmartLicenseInfo
        If FInstance Is Nothing Then
            FInstance = New SmartLicenseInfo
        End If
        Return FInstance
    End Function

    Public Function IsAnySmartLicenseActive() As Boolean
        Dim EldeNixModules() As String = { _
                                            "DynaMod", _
                                            "SmartBizSQL", _
                                            "SmartBizSolution", _
                                            "TNP-Full", _
                                            "TNP-Retail", _
                                            "TNP-Kiosk", _
                                            "SmartPOS", _
                                            "SmartPOS_Optical", _
                                            "OneEz", _
                                            "OneFnb", _
                                            "TouchPOS", _
                                            "TouchFNB", _
                                            "i-Center", _
                                            "i-Kiosk" _
                                          }

        Dim lModuleName As String

        FSLRLicenseReader = New BELDEMEX.SmartLicenseReader
        With FSLRLicenseReader
            ' Names are tried in array order and the loop stops at the first active one. For
            ' example, if the third name is active, only three lookups run and that licence's
            ' details are what RefreshData copies.
            For Each lModuleName In EldeNixModules
                .FindLicenseByName(lModuleName)
                If .ProductIsActivate = True Then
                    Exit For
                End If
            Next
        End With
        SmartLicenseReader.Instance.RefreshData(FSLRLicenseReader)
        Return FSLRLicenseReader.ProductIsActivate()
    End Function

End Class
