''' <summary>
''' The modifier tokens in front of a declaration (Public, Shared, Overrides ...). A visibility or
''' Shared forced by the converter is kept beside the tokens and replaces the written visibility in
''' the C# text; the tokens themselves are left as the source had them.
''' </summary>
Public Class ModifierTokenCollection
    Inherits TokenCollection

    ' C# text of a visibility forced by the converter; "" when none is forced.
    Private m_ForcedVisibility As String = ""
    Private m_ForcedShared As Boolean

    Public Sub New()
        MyBase.New()
    End Sub

    Public Sub New(ByVal tokenCollection As TokenCollection, ByVal startIndex As Integer, ByVal endIndex As Integer)
        MyBase.New(tokenCollection, startIndex, endIndex)
    End Sub

    Private Function AnyToken(ByVal test As Func(Of Token, Boolean)) As Boolean
        For Each t As Token In Contents
            If IsLogical(t) AndAlso test(t) Then Return True
        Next
        Return False
    End Function

    Public Function IsPublic() As Boolean
        If m_ForcedVisibility <> "" Then Return m_ForcedVisibility = "public"
        Return AnyToken(Function(t) t.IsPublicToken())
    End Function

    Public Function IsProtected() As Boolean
        If m_ForcedVisibility <> "" Then Return m_ForcedVisibility = "protected"
        Return AnyToken(Function(t) t.IsProtectedToken())
    End Function

    Public Function IsPrivate() As Boolean
        If m_ForcedVisibility <> "" Then Return m_ForcedVisibility = "private"
        Return AnyToken(Function(t) t.IsPrivateToken())
    End Function

    Public Function IsFriend() As Boolean
        If m_ForcedVisibility <> "" Then Return m_ForcedVisibility = "internal"
        Return AnyToken(Function(t) t.IsFriendToken())
    End Function

    Public Function IsVisibilitySpecified() As Boolean
        If m_ForcedVisibility <> "" Then Return True
        Return AnyToken(Function(t) t.IsVisibilityToken())
    End Function

    Public Function IsShared() As Boolean
        If m_ForcedShared Then Return True
        Return AnyToken(Function(t) t.IsSharedToken())
    End Function

    ''' <summary>
    ''' VB's Static (a local that keeps its value between calls), not Shared.
    ''' </summary>
    Public Function IsStatic() As Boolean
        Return AnyToken(Function(t) t.IsStaticToken())
    End Function

    Public Function IsDefault() As Boolean
        Return AnyToken(Function(t) t.IsDefaultToken())
    End Function

    Public Function IsMustOverride() As Boolean
        Return AnyToken(Function(t) t.IsMustOverrideToken())
    End Function

    Public Function IsReadOnly() As Boolean
        Return AnyToken(Function(t) t.IsReadOnlyToken())
    End Function

    Public Sub ForcePublic()
        m_ForcedVisibility = "public"
    End Sub

    Public Sub ForceProtected()
        m_ForcedVisibility = "protected"
    End Sub

    Public Sub ForcePublicIfNoVisibilitySpecified()
        If Not IsVisibilitySpecified() Then ForcePublic()
    End Sub

    Public Sub ForceShared()
        m_ForcedShared = True
    End Sub

    ''' <summary>
    ''' Takes the visibility of modifiers when this collection states none (members of a Structure
    ''' follow the structure).
    ''' </summary>
    Public Sub SetVisibilityIfNotSpecified(ByVal modifiers As ModifierTokenCollection)
        If IsVisibilitySpecified() OrElse modifiers Is Nothing Then Return
        If modifiers.IsPublic() Then
            m_ForcedVisibility = "public"
        ElseIf modifiers.IsProtected() Then
            m_ForcedVisibility = "protected"
        ElseIf modifiers.IsFriend() Then
            m_ForcedVisibility = "internal"
        ElseIf modifiers.IsPrivate() Then
            m_ForcedVisibility = "private"
        End If
    End Sub

    Private Function Join(ByVal withStatic As Boolean) As String
        Dim parts As New List(Of String)
        If m_ForcedVisibility <> "" Then parts.Add(m_ForcedVisibility)
        Dim hasShared As Boolean = False
        ' static goes after the visibility words, as C# writes it.
        Dim staticAt As Integer = parts.Count
        For Each t As Token In Contents
            If Not IsLogical(t) Then Continue For
            If m_ForcedVisibility <> "" AndAlso t.IsVisibilityToken() Then Continue For
            If t.IsSharedToken() Then
                hasShared = True
                If Not withStatic Then Continue For
            End If
            Dim s As String = t.ToTargetLanguage("").Trim()
            If s <> "" AndAlso Not parts.Contains(s) Then
                parts.Add(s)
                If t.IsVisibilityToken() Then staticAt = parts.Count
            End If
        Next
        If withStatic AndAlso m_ForcedShared AndAlso Not hasShared AndAlso Not parts.Contains("static") Then
            parts.Insert(staticAt, "static")
        End If
        Return String.Join(" ", parts.ToArray())
    End Function

    ''' <summary>
    ''' The C# modifiers separated by single spaces, with no trailing space.
    ''' </summary>
    Public Overrides Function ToTargetLanguage(Optional ByVal qualifier As String = "") As String
        Return Join(True)
    End Function

    Public Function ToTargetLanguageWithoutStatic() As String
        Return Join(False)
    End Function

End Class
