' Builds an invoke XML string holding the escaped function name, then each argument converted with
' CStr, escaped and wrapped in a string element.
Namespace Flash
Public Module Utility
    Public Function GetCallFunctionXMLFormat(ByVal NameFunction As String, ByVal ParamArray Arguments As Object()) As String
        Try
            Dim _sRetVal As String = String.Empty
            _sRetVal = "<invoke name='" + System.Security.SecurityElement.Escape(NameFunction) + "' returntype='xml'>"
            _sRetVal += "<arguments>"

            For Each aval As Object In Arguments
                _sRetVal &= "<string>" & System.Security.SecurityElement.Escape(CStr(aval)) & "</string>"
            Next

            _sRetVal += "</arguments>"
            _sRetVal += "</invoke>"

            GetCallFunctionXMLFormat = _sRetVal
        Catch ex As Exception
            ' Any failure, such as an argument CStr cannot convert, shows a message box and yields
            ' an empty string instead of throwing.
            MessageBox.Show(ex.Message, ex.Source, MessageBoxButtons.OK, MessageBoxIcon.Error)

            GetCallFunctionXMLFormat = String.Empty
        End Try
    End Function
End Module
End Namespace
