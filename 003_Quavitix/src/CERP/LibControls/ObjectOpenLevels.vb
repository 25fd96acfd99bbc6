' Selects how an object is opened by wrapping one ObjectOpenLevel instance, whose concrete
' subclass is the only information it carries. The shared factory methods each build a wrapper
' holding one of the three subclasses, and callers tell levels apart by type.
Namespace CERP.LibControls
    Public Class ObjectOpenLevels
        ''' <summary>
        ''' Both Level and _Level read this same field, and it stays Nothing for an instance made
        ''' with New instead of a factory.
        ''' </summary>
        Protected m_appobjectlevel As ObjectOpenLevel

        Public ReadOnly Property Level() As ObjectOpenLevel
            Get
                Return m_appobjectlevel
            End Get
        End Property

        ''' <summary>
        ''' Unlike Level, this accepts any ObjectOpenLevel, including Nothing, so it can replace the
        ''' level a factory chose.
        ''' </summary>
        Public Property _Level As ObjectOpenLevel
            Get
                Return m_appobjectlevel
            End Get
            Set(ByVal value As ObjectOpenLevel)
                m_appobjectlevel = value
            End Set
        End Property

        ''' <summary>
        ''' Each call returns a fresh wrapper and level instance, so two results are never the same
        ''' object even for the same level.
        ''' </summary>
        Public Shared Function Standard() As ObjectOpenLevels
            Dim ol As New ObjectOpenLevels
            ol.m_appobjectlevel = New ObjectOpenLevel_Standard
            Return ol
        End Function

        Public Shared Function OnlyObjectRecord() As ObjectOpenLevels
            Dim ol As New ObjectOpenLevels
            ol.m_appobjectlevel = New ObjectOpenLevel_OnlyObjectRecord
            Return ol
        End Function

        Public Shared Function ClassMethodsOnly() As ObjectOpenLevels
            Dim ol As New ObjectOpenLevels
            ol.m_appobjectlevel = New ObjectOpenLevel_ClassMethodsOnly
            Return ol
        End Function

    End Class

    ''' <summary>
    ''' Declares no members, so a level is recognised by its runtime type.
    ''' </summary>
    Public Class ObjectOpenLevel


    End Class

    Public Class ObjectOpenLevel_Standard
        Inherits ObjectOpenLevel

    End Class

    Public Class ObjectOpenLevel_OnlyObjectRecord
        Inherits ObjectOpenLevel

    End Class

    Public Class ObjectOpenLevel_ClassMethodsOnly
        Inherits ObjectOpenLevel

    End Class
End Namespace
