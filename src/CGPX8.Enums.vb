' Nests two enumerations in the partial class CGPX8: symbol kinds and status codes.
Imports System.io
Imports System.Math
Imports ZalneVio.CGPX8
Imports System.Xml.Serialization

Partial Public Class CGPX8

    Enum SYMtype
        WAYPOINT
        ROUTE
        TRACK
    End Enum

    ''' <summary>
    ''' Members take implicit values 0 through 4 in declared order.
    ''' </summary>
    Enum Status
        OK
        MSG
        WARN
        ERR
        NO_TABLE
    End Enum

End Class
