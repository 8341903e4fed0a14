'------------------------------------------------------------------------------------
Option Explicit On
Option Strict On

Imports System.Windows.Forms
Imports System.Data.SqlClient

Namespace Drawing.Format

#Region "Common"
    ''=====================================================================================================================================
    ''' <title>
    ''' Common
    ''' </title>
    '''=====================================================================================================================================
    Public Module Common

        ''' <summary>
        ''' The members get implicit values in declaration order, so _Standard is 0 and _Dot is 1,
        ''' and _Standard is what an unset variable of this type holds.
        ''' </summary>
        Enum Numeric
            _Standard
            _Dot
        End Enum

        ''' <summary>
        ''' The names are in brackets because they are Visual Basic keywords; the values run from 0
        ''' for Boolean to 5 for String in declaration order.
        ''' </summary>
        Enum Value
            [Boolean]
            [Date]
            [Integer]
            [Decimal]
            [List]
            [String]
        End Enum

        ''' <summary>
        ''' The values are set from 1 to 3, so no member has the value 0 that an unset Weight
        ''' variable holds.
        ''' </summary>
        Enum Weight
            Small = 1
            Medium = 2
            Large = 3
        End Enum

    End Module
#End Region ' Common

#Region "zenroRioBorder"
    ''=====================================================================================================================================
    ''' <title>
    ''' Border
    ''' </title>
    '''=====================================================================================================================================
    Public Module Border

        ''' <summary>
        ''' The values run from 0 for Solid to 4 for DashDotDot, so Solid is the default.
        ''' </summary>
        Enum BorderLineStyle
            Solid
            Dash
            Dot
            DashDot
            DashDotDot
        End Enum

        ''' <summary>
        ''' None is 0, so an unset BorderStyle field reads as None.
        ''' </summary>
        Enum BorderStyle
            None
            Solid
            Insert
            Raised
        End Enum

    End Module
#End Region ' zenroRioBorder

End Namespace
