' Stand-in for the CrystalDecisions.Shared types the program uses (Crystal Reports): parameter fields,
' page margins and paper size for printing, and ExportOptions and RequestContext, which the Cached*.vb
' wrappers name in their attribute and cache-key signature.
Namespace CrystalDecisions.Shared

    Public Interface IParameterField
        ReadOnly Property Name() As String
        ReadOnly Property CurrentValue() As Object
    End Interface

    Public Class ParameterField
        Implements IParameterField

        Private ReadOnly m_strName As String
        Private m_objCurrentValue As Object

        Public Sub New(ByVal strName As String)
            m_strName = strName
        End Sub

        Public ReadOnly Property Name() As String Implements IParameterField.Name
            Get
                Return m_strName
            End Get
        End Property

        Public ReadOnly Property CurrentValue() As Object Implements IParameterField.CurrentValue
            Get
                Return m_objCurrentValue
            End Get
        End Property

        Friend Sub SetValue(ByVal objValue As Object)
            m_objCurrentValue = objValue
        End Sub

    End Class

    ''' <summary>
    ''' A report's parameter fields in the order they were first given a value; names are
    ''' case-insensitive.
    ''' </summary>
    Public Class ParameterFields
        Implements IEnumerable(Of ParameterField)

        Private ReadOnly m_lstFields As New List(Of ParameterField)

        Default Public ReadOnly Property Item(ByVal index As Integer) As ParameterField
            Get
                Return m_lstFields(index)
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal name As String) As ParameterField
            Get
                For Each pfField As ParameterField In m_lstFields
                    If String.Equals(pfField.Name, name, StringComparison.OrdinalIgnoreCase) Then
                        Return pfField
                    End If
                Next
                Return Nothing
            End Get
        End Property

        Public ReadOnly Property Count() As Integer
            Get
                Return m_lstFields.Count
            End Get
        End Property

        ''' <summary>
        ''' A name not given a value before is added as a new field, whereas the Crystal Reports
        ''' engine only has the parameter fields its template defines.
        ''' </summary>
        Friend Sub SetValue(ByVal name As String, ByVal val As Object)
            Dim pfField As ParameterField = Item(name)
            If pfField Is Nothing Then
                pfField = New ParameterField(name)
                m_lstFields.Add(pfField)
            End If
            pfField.SetValue(val)
        End Sub

        Public Function GetEnumerator() As IEnumerator(Of ParameterField) Implements IEnumerable(Of ParameterField).GetEnumerator
            Return m_lstFields.GetEnumerator()
        End Function

        Private Function GetEnumeratorObject() As IEnumerator Implements IEnumerable.GetEnumerator
            Return m_lstFields.GetEnumerator()
        End Function

    End Class

    Public Class PageMargins

        Public Sub New(ByVal leftMargin As Integer, ByVal topMargin As Integer, ByVal rightMargin As Integer, ByVal bottomMargin As Integer)
            Me.LeftMargin = leftMargin
            Me.TopMargin = topMargin
            Me.RightMargin = rightMargin
            Me.BottomMargin = bottomMargin
        End Sub

        Public Property LeftMargin As Integer
        Public Property TopMargin As Integer
        Public Property RightMargin As Integer
        Public Property BottomMargin As Integer

    End Class

    ''' <summary>
    ''' Only DefaultPaperSize is defined here, while the Crystal Reports PaperSize enum also lists
    ''' named sizes such as PaperA4 and PaperLetter.
    ''' </summary>
    Public Enum PaperSize
        DefaultPaperSize = 0
    End Enum

    ''' <summary>
    ''' Empty here, unlike the Crystal Reports class, which carries the export format and
    ''' destination settings.
    ''' </summary>
    Public Class ExportOptions
    End Class

    Public Class RequestContext
    End Class

End Namespace
