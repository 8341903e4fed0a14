'------------------------------------------------------------------------------------
Option Explicit On
Option Strict On

Imports System.Windows.Forms
Imports System.Data.SqlClient


Namespace Security

#Region "User"
    ''=====================================================================================================================================
    ''' <title>
    ''' zenroRioUser
    ''' </title>
    '''=====================================================================================================================================
    Public Module User

        ''' <summary>
        ''' The account name is split at backslashes and only the last piece is kept, in uppercase,
        ''' so "HOST\abc" gives "ABC". A name without a backslash is used whole, and any exception
        ''' gives "".
        ''' </summary>
        Public Function Name() As String
            Try
                Dim nome As String = My.User.Name
                Dim nomeBreak As String() = nome.Split(New Char() {Chr(92)})
                Name = nomeBreak(nomeBreak.Length - 1)
                Name = Name.ToUpper
            Catch ex As Exception
                Name = ""
            End Try
        End Function
    End Module
#End Region ' User

End Namespace
