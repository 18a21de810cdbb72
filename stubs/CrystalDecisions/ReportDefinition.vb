' Stand-in for the Crystal Reports engine's report definition, which can't be had here: the sections and the
' report objects of a report. Objects are found by name whatever the case, and a name the layout does not
' hold is made a text object when first asked for; a section is made when its index is first asked for.
Imports CrystalDecisions.Shared

Namespace CrystalDecisions.CrystalReports.Engine

    Public Class ReportDefinition
        Public ReadOnly Property Sections() As New Sections
        Public ReadOnly Property ReportObjects() As New ReportObjects

        Friend Sub New()
        End Sub
    End Class

    Public Class Sections
        Private ReadOnly mDicSections As New Dictionary(Of Integer, Section)

        Default Public ReadOnly Property Item(ByVal index As Integer) As Section
            Get
                If Not mDicSections.ContainsKey(index) Then mDicSections.Add(index, New Section)
                Return mDicSections(index)
            End Get
        End Property
    End Class

    Public Class Section
        Public ReadOnly Property SectionFormat() As New SectionFormat
    End Class

    ''' <summary>
    ''' EnableSuppress is kept, but the stand-in's layout puts no object in a section, so it hides nothing.
    ''' </summary>
    Public Class SectionFormat
        Public Property EnableSuppress() As Boolean
    End Class

    ''' <summary>
    ''' The report's objects in layout order, then in the order they were first asked for.
    ''' </summary>
    Public Class ReportObjects
        Implements IEnumerable

        Private ReadOnly mLstObjects As New List(Of ReportObject)

        Default Public ReadOnly Property Item(ByVal name As String) As ReportObject
            Get
                For Each objItem As ReportObject In mLstObjects
                    If String.Equals(objItem.Name, name, StringComparison.OrdinalIgnoreCase) Then Return objItem
                Next
                Return Add(ReportObjectKind.TextObject, name)
            End Get
        End Property

        Friend Function Add(ByVal enmKind As ReportObjectKind, ByVal strName As String) As ReportObject
            Dim objItem As ReportObject
            If enmKind = ReportObjectKind.SubreportObject Then objItem = New SubreportObject(strName) Else objItem = New TextObject(strName)
            mLstObjects.Add(objItem)
            Return objItem
        End Function

        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return mLstObjects.GetEnumerator()
        End Function
    End Class

    Public MustInherit Class ReportObject
        Friend Sub New(ByVal strName As String, ByVal enmKind As ReportObjectKind)
            Name = strName
            Kind = enmKind
        End Sub

        Public ReadOnly Property Name() As String
        Public ReadOnly Property Kind() As ReportObjectKind
    End Class

    Public Class TextObject
        Inherits ReportObject

        Friend Sub New(ByVal strName As String)
            MyBase.New(strName, ReportObjectKind.TextObject)
        End Sub

        Public Property Text() As String = ""

        ''' <summary>
        ''' The comparison of bound figures that the layout states with the text, if any (ReportClass); the
        ''' text is shown marked where the figures break it.
        ''' </summary>
        Friend Property Check() As String = ""
    End Class

    ''' <summary>
    ''' A subreport object; its subreport (ReportDocument.OpenSubreport) has the object's name.
    ''' </summary>
    Public Class SubreportObject
        Inherits ReportObject

        Friend Sub New(ByVal strName As String)
            MyBase.New(strName, ReportObjectKind.SubreportObject)
        End Sub

        Public ReadOnly Property SubreportName() As String
            Get
                Return Name
            End Get
        End Property
    End Class
End Namespace
