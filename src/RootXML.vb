''' <summary>
''' Root object that SerializazionSupport writes to and reads from the settings XML, holding six
''' sections, each a list wrapper. XmlSerializer maps each public read/write property to a child
''' element named after the property, so renaming one changes the file format, and files written
''' with the old name lose that section on load.
''' </summary>
Public Class RootXML

    Private mMainSetup As MainSetupElementCollection
    Public Property MainSetup() As MainSetupElementCollection
        Get
            Return mMainSetup
        End Get
        Set(ByVal value As MainSetupElementCollection)
            mMainSetup = value
        End Set
    End Property

    Private mGrammar As GrammarElementCollection
    Public Property Grammar() As GrammarElementCollection
        Get
            Return mGrammar
        End Get
        Set(ByVal value As GrammarElementCollection)
            mGrammar = value
        End Set
    End Property

    Private mnetwork As networkElementCollection
    Public Property network() As networkElementCollection
        Get
            Return mnetwork
        End Get
        Set(ByVal value As networkElementCollection)
            mnetwork = value
        End Set
    End Property


    Private mlanguage As languageElementCollection
    Public Property language() As languageElementCollection
        Get
            Return mlanguage
        End Get
        Set(ByVal value As languageElementCollection)
            mlanguage = value
        End Set
    End Property

    Private mremapping As remappingElementCollection
    Public Property remapping() As remappingElementCollection
        Get
            Return mremapping
        End Get
        Set(ByVal value As remappingElementCollection)
            mremapping = value
        End Set
    End Property

    Private mRecent As RecentElementCollection
    Public Property recent() As RecentElementCollection
        Get
            Return mRecent
        End Get
        Set(ByVal value As RecentElementCollection)
            mRecent = value
        End Set
    End Property

    ''' <summary>
    ''' Every section starts empty, so a new RootXML serializes with all six elements and callers
    ''' can add items without null checks; when loading, a section missing from the file keeps this
    ''' empty instance.
    ''' </summary>
    Public Sub New()
        mGrammar = New GrammarElementCollection
        mMainSetup = New MainSetupElementCollection

        mnetwork = New networkElementCollection
        mlanguage = New languageElementCollection
        mremapping = New remappingElementCollection
        mRecent = New RecentElementCollection

    End Sub

End Class
