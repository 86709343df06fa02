' Stand-in for System.Speech's SRGS grammar classes (see Recognition.vb), with the matching the
' recognizer does: a rule is its elements in order, a one-of one of its items, an item may be left
' out when its repeat starts at 0, and the tags set the values the program reads.
Namespace System.Speech.Recognition.SrgsGrammar

    Public MustInherit Class SrgsElement
        ''' <summary>Every way this element matches the words heard from state.Pos on.</summary>
        Friend MustOverride Function Match(ByVal heard As String(), ByVal state As ParseState) As IEnumerable(Of ParseState)

        ''' <summary>Every way the elements, from index on, match the words from state.Pos on.</summary>
        Friend Shared Iterator Function MatchAll(ByVal elements As List(Of SrgsElement), ByVal index As Integer, ByVal heard As String(), ByVal state As ParseState) As IEnumerable(Of ParseState)
            If index = elements.Count Then
                Yield state
            Else
                For Each S In elements(index).Match(heard, state)
                    For Each R In MatchAll(elements, index + 1, heard, S)
                        Yield R
                    Next
                Next
            End If
        End Function
    End Class

    ''' <summary>
    ''' One way of matching so far: the words used, the value of the rule being matched, the keys
    ''' its tags set, and the last value of each rule it referred to. A step copies it.
    ''' </summary>
    Friend Class ParseState
        Public Pos As Integer
        Public Out As Object
        Public Keys As New Dictionary(Of String, SemanticValue)
        Public Rules As New Dictionary(Of String, SemanticValue)

        Public Function Copy() As ParseState
            Return DirectCast(MemberwiseClone(), ParseState)
        End Function

        Public Function Value() As SemanticValue
            Return New SemanticValue(Out, Keys)
        End Function
    End Class

    Public Class SrgsDocument
        Public ReadOnly Root As SrgsRule
        Public ReadOnly Rules As New List(Of SrgsRule)

        Public Sub New(ByVal grammarRootRule As SrgsRule)
            Root = grammarRootRule
            Rules.Add(grammarRootRule)
        End Sub

        ''' <summary>The semantics of the first way the root rule matches all the words, else Nothing.</summary>
        Friend Function Match(ByVal heard As String()) As SemanticValue
            For Each S In SrgsElement.MatchAll(Root.Elements, 0, heard, New ParseState)
                If S.Pos = heard.Length Then Return S.Value
            Next
            Return Nothing
        End Function
    End Class

    Public Class SrgsRule
        Public ReadOnly Id As String
        Friend ReadOnly Elements As New List(Of SrgsElement)

        Public Sub New(ByVal id As String)
            Me.Id = id
        End Sub

        Public Sub Add(ByVal element As SrgsElement)
            Elements.Add(element)
        End Sub
    End Class

    Public Class SrgsItem
        Inherits SrgsElement
        Private ReadOnly MinRepeat, MaxRepeat As Integer
        Private ReadOnly Words As String()
        Private ReadOnly Elements As New List(Of SrgsElement)

        Public Sub New(ByVal minRepeat As Integer, ByVal maxRepeat As Integer, ByVal text As String)
            Me.MinRepeat = minRepeat
            Me.MaxRepeat = maxRepeat
            Words = text.Split(New Char() {" "c, ControlChars.Tab}, StringSplitOptions.RemoveEmptyEntries)
        End Sub

        Public Sub Add(ByVal element As SrgsElement)
            Elements.Add(element)
        End Sub

        ''' <summary>The item's words, case ignored, then its tags; then, if it may, the item left out.</summary>
        Friend Overrides Iterator Function Match(ByVal heard As String(), ByVal state As ParseState) As IEnumerable(Of ParseState)
            If MaxRepeat > 0 AndAlso state.Pos + Words.Length <= heard.Length Then
                Dim Fits As Boolean = True
                For i As Integer = 0 To Words.Length - 1
                    If String.Compare(Words(i), heard(state.Pos + i), StringComparison.OrdinalIgnoreCase) <> 0 Then Fits = False
                Next
                If Fits Then
                    Dim S As ParseState = state.Copy
                    S.Pos += Words.Length
                    For Each R In MatchAll(Elements, 0, heard, S)
                        Yield R
                    Next
                End If
            End If
            If MinRepeat = 0 Then Yield state
        End Function
    End Class

    Public Class SrgsOneOf
        Inherits SrgsElement
        Public ReadOnly Items As New List(Of SrgsItem)

        Public Sub Add(ByVal item As SrgsItem)
            Items.Add(item)
        End Sub

        ''' <summary>Each item that matches words; then, once, the match of no words.</summary>
        Friend Overrides Iterator Function Match(ByVal heard As String(), ByVal state As ParseState) As IEnumerable(Of ParseState)
            Dim Empty As ParseState = Nothing
            For Each Item In Items
                For Each S In Item.Match(heard, state)
                    If S.Pos > state.Pos Then
                        Yield S
                    Else
                        Empty = S
                    End If
                Next
            Next
            If Empty IsNot Nothing Then Yield Empty
        End Function
    End Class

    Public Class SrgsRuleRef
        Inherits SrgsElement
        Private ReadOnly Rule As SrgsRule

        Public Sub New(ByVal rule As SrgsRule)
            Me.Rule = rule
        End Sub

        ''' <summary>The rule named; its value is kept as rules.Id only when it matched words.</summary>
        Friend Overrides Iterator Function Match(ByVal heard As String(), ByVal state As ParseState) As IEnumerable(Of ParseState)
            For Each R In MatchAll(Rule.Elements, 0, heard, New ParseState With {.Pos = state.Pos})
                Dim S As ParseState = state.Copy
                S.Pos = R.Pos
                S.Rules = New Dictionary(Of String, SemanticValue)(state.Rules)
                If R.Pos > state.Pos Then S.Rules(Rule.Id) = R.Value Else S.Rules.Remove(Rule.Id)
                Yield S
            Next
        End Function
    End Class

    Public Class SrgsSemanticInterpretationTag
        Inherits SrgsElement
        Private ReadOnly Script As String

        Public Sub New(ByVal script As String)
            Me.Script = script
        End Sub

        ''' <summary>"out = N" makes N the rule's value; "out.K=rules.R" puts rule R's value under K.</summary>
        Friend Overrides Iterator Function Match(ByVal heard As String(), ByVal state As ParseState) As IEnumerable(Of ParseState)
            Dim S As ParseState = state.Copy
            Dim Target As String = Script.Split("="c)(0).Trim
            Dim Source As String = Script.Split("="c)(1).Trim.TrimEnd(";"c)
            Dim Number As Integer
            Dim Value As SemanticValue = Nothing
            If Target = "out" Then
                If Integer.TryParse(Source, Number) Then S.Out = Number Else S.Out = Source
            ElseIf Target.StartsWith("out.") AndAlso Source.StartsWith("rules.") Then
                If state.Rules.TryGetValue(Source.Substring(6), Value) Then
                    S.Keys = New Dictionary(Of String, SemanticValue)(state.Keys)
                    S.Keys(Target.Substring(4)) = Value
                End If
            End If
            Yield S
        End Function
    End Class

End Namespace
