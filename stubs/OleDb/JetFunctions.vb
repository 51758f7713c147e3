' Stand-in for the Jet OLE DB provider (System.Data.OleDb), handing the work to SQLite through
' Mono.Data.Sqlite. This part gives SQLite the Jet (VBA) functions that the SQL in src/ calls:
' Format, Fix, Val, IsNull, Mid, Len, Round and DateDiff. IIf is SQLite's own iif.
Imports System.Globalization
Imports Microsoft.VisualBasic
Imports Mono.Data.Sqlite

Namespace Global.System.Data.OleDb

    Friend Module JetFunctions

        ''' <summary>Registers the functions for every SQLite connection opened after this call.</summary>
        Friend Sub Register()
            For Each t As Type In {GetType(JetFormat), GetType(JetFix), GetType(JetVal), GetType(JetIsNull),
                                   GetType(JetMid), GetType(JetLen), GetType(JetRound), GetType(JetDateDiff)}
                SqliteFunction.RegisterFunction(t)
            Next
        End Sub

        ''' <summary>A number from an SQLite value, reading text the way SQLite writes numbers.</summary>
        Friend Function Number(ByVal value As Object) As Double
            If TypeOf value Is String Then Return Double.Parse(CStr(value), CultureInfo.InvariantCulture)
            Return Convert.ToDouble(value, CultureInfo.InvariantCulture)
        End Function
    End Module

    ''' <summary>Format(value, pattern) with a number pattern such as '00', '#0.00' or '#0.0 MB'.</summary>
    <SqliteFunction(Name:="format", Arguments:=2, FuncType:=FunctionType.Scalar)>
    Friend Class JetFormat
        Inherits SqliteFunction
        Public Overrides Function Invoke(ByVal args() As Object) As Object
            If TypeOf args(0) Is DBNull Then Return DBNull.Value
            Dim d As Double
            If TypeOf args(0) Is String AndAlso Not Double.TryParse(CStr(args(0)), NumberStyles.Float, CultureInfo.InvariantCulture, d) Then Return args(0)
            Return Strings.Format(Number(args(0)), CStr(args(1)))
        End Function
    End Class

    ''' <summary>Fix(number): the whole part, cut towards zero.</summary>
    <SqliteFunction(Name:="fix", Arguments:=1, FuncType:=FunctionType.Scalar)>
    Friend Class JetFix
        Inherits SqliteFunction
        Public Overrides Function Invoke(ByVal args() As Object) As Object
            If TypeOf args(0) Is DBNull Then Return DBNull.Value
            Return CLng(Math.Truncate(Number(args(0))))
        End Function
    End Class

    ''' <summary>Val(text): the number at the start of the text, 0 if none (also for Null).</summary>
    <SqliteFunction(Name:="val", Arguments:=1, FuncType:=FunctionType.Scalar)>
    Friend Class JetVal
        Inherits SqliteFunction
        Public Overrides Function Invoke(ByVal args() As Object) As Object
            If TypeOf args(0) Is DBNull Then Return 0.0
            If TypeOf args(0) Is String Then Return Conversion.Val(CStr(args(0)))
            Return Number(args(0))
        End Function
    End Class

    ''' <summary>IsNull(value), renamed by JetSql.Translate: Jet's True (-1) or False (0).</summary>
    <SqliteFunction(Name:="JetIsNull", Arguments:=1, FuncType:=FunctionType.Scalar)>
    Friend Class JetIsNull
        Inherits SqliteFunction
        Public Overrides Function Invoke(ByVal args() As Object) As Object
            Return If(TypeOf args(0) Is DBNull, -1L, 0L)
        End Function
    End Class

    ''' <summary>Mid(text, start, length), counting from 1. A start before the text gives Null.</summary>
    <SqliteFunction(Name:="mid", Arguments:=3, FuncType:=FunctionType.Scalar)>
    Friend Class JetMid
        Inherits SqliteFunction
        Public Overrides Function Invoke(ByVal args() As Object) As Object
            If TypeOf args(0) Is DBNull OrElse Number(args(1)) < 1 Then Return DBNull.Value
            Return Strings.Mid(Convert.ToString(args(0), CultureInfo.InvariantCulture), CInt(Number(args(1))), CInt(Number(args(2))))
        End Function
    End Class

    ''' <summary>Len(text): the number of characters.</summary>
    <SqliteFunction(Name:="len", Arguments:=1, FuncType:=FunctionType.Scalar)>
    Friend Class JetLen
        Inherits SqliteFunction
        Public Overrides Function Invoke(ByVal args() As Object) As Object
            If TypeOf args(0) Is DBNull Then Return DBNull.Value
            Return CLng(Convert.ToString(args(0), CultureInfo.InvariantCulture).Length)
        End Function
    End Class

    ''' <summary>Round(number, places), rounding halves to even as Jet does.</summary>
    <SqliteFunction(Name:="round", Arguments:=2, FuncType:=FunctionType.Scalar)>
    Friend Class JetRound
        Inherits SqliteFunction
        Public Overrides Function Invoke(ByVal args() As Object) As Object
            If TypeOf args(0) Is DBNull Then Return DBNull.Value
            Return Math.Round(Number(args(0)), CInt(Number(args(1))))
        End Function
    End Class

    ''' <summary>DateDiff(interval, date1, date2) with a VBA interval such as 's'.</summary>
    <SqliteFunction(Name:="datediff", Arguments:=3, FuncType:=FunctionType.Scalar)>
    Friend Class JetDateDiff
        Inherits SqliteFunction
        Public Overrides Function Invoke(ByVal args() As Object) As Object
            If TypeOf args(1) Is DBNull OrElse TypeOf args(2) Is DBNull Then Return DBNull.Value
            Dim first As Date = Date.Parse(CStr(args(1)), CultureInfo.InvariantCulture)
            Dim second As Date = Date.Parse(CStr(args(2)), CultureInfo.InvariantCulture)
            Return DateAndTime.DateDiff(CStr(args(0)), first, second)
        End Function
    End Class
End Namespace
