' Defines two attributes that hold metadata. CsvMemberAttribute gives a property a column
' position, plus an optional format string and padding width. CsvValueAttribute carries a single
' string. Position and CsvString can only be set through the constructors. Format and Padding have
' public setters, so they can also be given as named arguments.
Namespace Tasks.Export.Parcel
    ''' <summary>
    ''' AttributeUsage limits this attribute to properties. Applying it to a field or a class is a
    ''' compile error.
    ''' </summary>
    <AttributeUsage(AttributeTargets.Property)> Class CsvMemberAttribute
        Inherits Attribute

        Private m_Position As Integer
        Private m_Padding As Integer
        Private m_Format As String

        Sub New(ByVal position As Integer)
            Me.Position = position
            ' With the one-argument constructor, Format is String.Empty rather than Nothing.
            Me.Format = String.Empty
        End Sub

        Sub New(ByVal position As Integer, ByVal format As String)
            Me.Position = position
            Me.Format = format
        End Sub

        Public Property Position As Integer
            Get
                Return m_Position
            End Get
            Private Set(ByVal value As Integer)
                m_Position = value
            End Set
        End Property

        ''' <summary>
        ''' Padding is never set by a constructor, so it stays 0 unless named, e.g. &lt;CsvMember(3,
        ''' Padding:=5)&gt;.
        ''' </summary>
        Public Property Padding As Integer
            Get
                Return m_Padding
            End Get
            Set(ByVal value As Integer)
                m_Padding = value
            End Set
        End Property

        Public Property Format As String
            Get
                Return m_Format
            End Get
            Set(ByVal value As String)
                m_Format = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' It has no AttributeUsage, so the language defaults apply: any target, and one use per
    ''' element.
    ''' </summary>
    NotInheritable Class CsvValueAttribute
        Inherits Attribute

        Private m_CsvString As String

        Sub New(ByVal csvValue As String)
            CsvString = csvValue
        End Sub

        Public Property CsvString As String
            Get
                Return m_CsvString
            End Get
            Private Set(ByVal value As String)
                m_CsvString = value
            End Set
        End Property
    End Class
End Namespace
