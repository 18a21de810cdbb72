' Stand-in for the Crystal Reports engine's formula fields, database tables and print options, which can't
' be had here. Formula fields keep the text they are given (the stand-in evaluates no formula); the stand-in
' reads no database, only the rows bound with SetDataSource, so a report has no tables to log on to.
Imports CrystalDecisions.Shared

Namespace CrystalDecisions.CrystalReports.Engine

    Public Class DataDefinition
        Public ReadOnly Property FormulaFields() As New FormulaFieldDefinitions
    End Class

    Public Class FormulaFieldDefinitions
        Private ReadOnly mDicFields As New Dictionary(Of String, FormulaFieldDefinition)(StringComparer.OrdinalIgnoreCase)

        Default Public ReadOnly Property Item(ByVal name As String) As FormulaFieldDefinition
            Get
                If Not mDicFields.ContainsKey(name) Then mDicFields.Add(name, New FormulaFieldDefinition)
                Return mDicFields(name)
            End Get
        End Property
    End Class

    Public Class FormulaFieldDefinition
        Public Property Text() As String = ""
    End Class

    Public Class Database
        Public ReadOnly Property Tables() As New Tables
    End Class

    Public Class Tables
        Implements IEnumerable

        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return New Table() {}.GetEnumerator()
        End Function
    End Class

    Public Class Table
        Public ReadOnly Property LogOnInfo() As New TableLogOnInfo
        Public Property Location() As String = ""

        Public Sub ApplyLogOnInfo(ByVal logonInfo As TableLogOnInfo)
            LogOnInfo.ConnectionInfo = logonInfo.ConnectionInfo
        End Sub
    End Class

    Public Class PrintOptions
        Public Property PrinterName() As String = ""
    End Class
End Namespace
