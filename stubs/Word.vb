' Stand-in for Microsoft Word (no Office and no COM here): only the members that the word processor calls.
' CheckSpelling hands on to WeCantSpell.Hunspell with Debian's en_US dictionary (hunspell-en-us) and
' replaces each unknown word that has a suggestion with the first one, as a user accepting each first offer.
Imports System.Text.RegularExpressions
Imports WeCantSpell.Hunspell

Namespace Microsoft.Office.Interop.Word

    Public Class Application
        Public Property Visible As Boolean
        Public ReadOnly Property Documents As New Documents

        Public Sub Quit()
        End Sub
    End Class

    Public Class Documents
        Public Function Add() As Document
            Return New Document
        End Function
    End Class

    Public Class Document
        Friend Content As String = ""
        Private Shared dictionary As WordList

        Public Function Range() As Range
            Return New Range(Me)
        End Function

        Public Sub Activate()
        End Sub

        Public Sub CheckSpelling()
            If dictionary Is Nothing Then dictionary = WordList.CreateFromFiles("/usr/share/hunspell/en_US.dic")
            Content = Regex.Replace(Content, "[A-Za-z]+(?:'[A-Za-z]+)*",
                Function(m As Match)
                    If dictionary.Check(m.Value) Then Return m.Value
                    Dim first = dictionary.Suggest(m.Value).FirstOrDefault()
                    Return If(first, m.Value)
                End Function)
        End Sub

        Public Sub Close(SaveChanges As Boolean)
        End Sub
    End Class

    Public Class Range
        Private ReadOnly owner As Document

        Friend Sub New(document As Document)
            owner = document
        End Sub

        Public Property Text As String
            Get
                Return owner.Content
            End Get
            Set(value As String)
                owner.Content = value
            End Set
        End Property
    End Class

End Namespace
