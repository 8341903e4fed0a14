'----------------------------------------------------------------------------------
Option Explicit On
Option Strict On

Imports System.Windows.Forms
Imports System.Data.SqlClient


Namespace SQL

#Region "QueryFormat"
    ''=====================================================================================================================================
    ''' <title>
    ''' zenroRioQueryFormat
    ''' </title>
    '''=====================================================================================================================================
    Public Module QueryFormat

        ''' <summary>
        ''' The # signs and periods are copied literally, with a space on each side so the text can
        ''' sit between other query words; the slashes become the current culture's date separator,
        ''' and the hour, minute and second have no zero padding (9:05:07 in the evening gives
        ''' 21.5.7).
        ''' </summary>
        Public Function DateTime(ByVal data As Date) As String
            DateTime = Format(data, " #M/d/yyyy H.m.s# ")
        End Function

        ''' <summary>
        ''' The output is the same as DateTime but without the time part.
        ''' </summary>
        Public Function DateTimeShort(ByVal data As Date) As String
            DateTimeShort = Format(data, " #M/d/yyyy# ")
        End Function

    End Module
#End Region ' QueryFormat

End Namespace
