' Stand-in for the Keyoti RapidSpell spell-as-you-type component (Keyoti.RapidSpell), which is not
' to be had here. A plain stand-in: it keeps the text boxes, dictionaries and settings it is given
' and checks no spelling.
Imports System.ComponentModel

Namespace Global.Keyoti.RapidSpell

    Public Enum LanguageType
        English
    End Enum

    Public Enum SuggestionsMethodType
        HashingSuggestions
        HunspellNoSplitSuggestions
    End Enum

    Public Enum UnderlineStyle
        Squiggle
        SquigglyUnderline
    End Enum

    Namespace Options
        Public Class UserOptions
            Public Enum StorageType
                ApplicationData
                IsolatedStorage
            End Enum
        End Class
    End Namespace

    Public Class RapidSpellAsYouType
        Inherits Component

        Private ReadOnly TextBoxes As New List(Of TextBoxBase)

        Public Sub New(ByVal Container As IContainer)
            Container.Add(Me)
        End Sub

        ''' <summary>
        ''' Adding the same box twice keeps one entry, and no handler is attached to the box, so it
        ''' gets no underlines or suggestions menu, unlike the library's component.
        ''' </summary>
        Public Sub AddTextBoxBase(ByVal TextBox As TextBoxBase)
            If Not TextBoxes.Contains(TextBox) Then TextBoxes.Add(TextBox)
        End Sub

        Public Property DictFilePath As String
        Public Property UserDictionaryFile As String
        Public Property CheckAsYouType As Boolean
        Public Property AddMenuText As String
        Public Property AllowAnyCase As Boolean
        Public Property AllowMixedCase As Boolean
        Public Property AutoCorrectEnabled As Boolean
        Public Property CheckCompoundWords As Boolean
        Public Property CheckDisabledTextBoxes As Boolean
        Public Property CheckReadOnlyTextBoxes As Boolean
        Public Property ConsiderationRange As Integer
        Public Property ContextMenuStripEnabled As Boolean
        Public Property FindCapitalizedSuggestions As Boolean
        Public Property GUILanguage As LanguageType
        Public Property IgnoreAllMenuText As String
        Public Property IgnoreCapitalizedWords As Boolean
        Public Property IgnoreIncorrectSentenceCapitalization As Boolean
        Public Property IgnoreInEnglishLowerCaseI As Boolean
        Public Property IgnoreMenuText As String
        Public Property IgnoreURLsAndEmailAddresses As Boolean
        Public Property IgnoreWordsWithDigits As Boolean
        Public Property IgnoreXML As Boolean
        Public Property IncludeUserDictionaryInSuggestions As Boolean
        Public Property LanguageParser As LanguageType
        Public Property LookIntoHyphenatedText As Boolean
        Public Property OptionsEnabled As Boolean
        Public Property OptionsFileName As String
        Public Property OptionsStorageLocation As Options.UserOptions.StorageType
        Public Property RemoveDuplicateWordText As String
        Public Property SeparateHyphenWords As Boolean
        Public Property ShowAddMenuOption As Boolean
        Public Property ShowCutCopyPasteMenuOnTextBoxBase As Boolean
        Public Property ShowSuggestionsContextMenu As Boolean
        Public Property ShowSuggestionsWhenTextIsSelected As Boolean
        Public Property SuggestionsMethod As SuggestionsMethodType
        Public Property SuggestSplitWords As Boolean
        Public Property TextBoxBase As TextBoxBase
        Public Property TextComponent As Object
        Public Property UnderlineColor As Color
        Public Property UnderlineStyle As UnderlineStyle
        Public Property UpdateAllTextBoxes As Boolean
        Public Property V2Parser As Boolean
        Public Property WarnDuplicates As Boolean
    End Class
End Namespace
