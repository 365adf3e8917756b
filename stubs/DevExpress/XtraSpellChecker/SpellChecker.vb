' Stand-in for DevExpress.XtraSpellChecker: the spell checker checks the text boxes of a container against its
' dictionaries: an OpenOffice (Hunspell) dictionary handed on to WeCantSpell.Hunspell, and a custom word list kept in a
' file. Each unknown word is shown in a plain spelling dialog (change to a suggestion, ignore, ignore all, add, cancel).
' Check-as-you-type, the context menu and underline options are held as given.
Imports System.Collections.ObjectModel
Imports System.ComponentModel
Imports System.Globalization
Imports System.IO
Imports System.Text.RegularExpressions
Imports System.Windows.Forms
Imports WeCantSpell.Hunspell

Namespace DevExpress.XtraSpellChecker
    Public Enum SpellCheckMode
        OnDemand
        AsYouType
    End Enum

    Public Enum SpellingFormType
        Word
        Outlook
    End Enum

    Public Enum UnderlineStyle
        WavyLine
        Line
    End Enum

    Public Class OptionsSpelling
        ''' <summary>
        ''' None of these options is read anywhere in this stub, so setting them changes nothing,
        ''' unlike DevExpress, where they make the checker skip e-mails, URIs, upper-case,
        ''' mixed-case and repeated words. Here IsMisspelledWord always skips words that contain a
        ''' digit, whatever IgnoreWordsWithNumbers holds.
        ''' </summary>
        Public Property CheckSelectedTextFirst As Object
        Public Property IgnoreEmails As Object
        Public Property IgnoreUri As Object
        Public Property IgnoreUpperCaseWords As Object
        Public Property IgnoreMixedCaseWords As Object
        Public Property IgnoreWordsWithNumbers As Object
        Public Property IgnoreRepeatedWords As Object
    End Class

    Public Class CheckAsYouTypeOptions
        Public Property UnderlineStyle As UnderlineStyle
        Public Property ShowSpellCheckForm As Boolean = True
        Public Property CheckControlsInParentContainer As Boolean
    End Class

    Public MustInherit Class SpellCheckerDictionaryBase
        Public Property DictionaryPath As String
        Public Property AlphabetPath As String
        Public Property Culture As CultureInfo = CultureInfo.CurrentCulture
        Public Property Encoding As Text.Encoding

        Public MustOverride Sub Load()
        Public MustOverride Function Contains(ByVal word As String) As Boolean

        Public Overridable Function Suggest(ByVal word As String) As String()
            Return New String() {}
        End Function
    End Class

    Public Class SpellCheckerOpenOfficeDictionary
        Inherits SpellCheckerDictionaryBase

        Private _words As WordList

        Public Property GrammarPath As String

        Public Overrides Sub Load()
            _words = WordList.CreateFromFiles(DictionaryPath, GrammarPath)
        End Sub

        Public Overrides Function Contains(ByVal word As String) As Boolean
            Return _words IsNot Nothing AndAlso _words.Check(word)
        End Function

        Public Overrides Function Suggest(ByVal word As String) As String()
            Return If(_words Is Nothing, New String() {}, _words.Suggest(word).ToArray())
        End Function
    End Class

    ' A list of words, one a line in DictionaryPath; added words are written back to it.
    Public Class SpellCheckerCustomDictionary
        Inherits SpellCheckerDictionaryBase

        Private ReadOnly _words As New HashSet(Of String)(StringComparer.OrdinalIgnoreCase)

        Public Overrides Sub Load()
            _words.Clear()
            If File.Exists(DictionaryPath) Then _words.UnionWith(File.ReadAllLines(DictionaryPath).Select(Function(w) w.Trim()).Where(Function(w) w.Length > 0))
        End Sub

        Public Overrides Function Contains(ByVal word As String) As Boolean
            Return _words.Contains(word)
        End Function

        Public Sub AddWord(ByVal word As String)
            If Not _words.Add(word) OrElse String.IsNullOrEmpty(DictionaryPath) Then Return
            File.AppendAllText(DictionaryPath, word & Environment.NewLine)
        End Sub
    End Class

    Public Class DictionaryCollection
        Inherits Collection(Of SpellCheckerDictionaryBase)
    End Class

    ' Dictionaries every spell checker with UseSharedDictionaries uses.
    Public Class SharedDictionaryStorage
        Inherits Component

        Friend Shared ReadOnly Storages As New List(Of SharedDictionaryStorage)()

        Public ReadOnly Property Dictionaries As New DictionaryCollection()

        Public Sub New()
            Storages.Add(Me)
        End Sub

        Public Sub New(ByVal container As IContainer)
            Me.New()
            container.Add(Me)
        End Sub

        Protected Overrides Sub Dispose(ByVal disposing As Boolean)
            Storages.Remove(Me)
            MyBase.Dispose(disposing)
        End Sub
    End Class

    Public Class SpellChecker
        Inherits Component

        Private ReadOnly _canCheck As New Dictionary(Of Control, Boolean)()
        Private ReadOnly _ignored As New HashSet(Of String)(StringComparer.OrdinalIgnoreCase)

        Public ReadOnly Property Dictionaries As New DictionaryCollection()
        Public ReadOnly Property OptionsSpelling As New OptionsSpelling()
        Public ReadOnly Property CheckAsYouTypeOptions As New CheckAsYouTypeOptions()
        Public Property Culture As CultureInfo = CultureInfo.CurrentCulture
        Public Property ParentContainer As Control
        ''' <summary>
        ''' AsYouType is only stored: nothing in this stub checks text while it is typed or
        ''' underlines words, unlike DevExpress, where this mode marks misspelled words as the user
        ''' types.
        ''' </summary>
        Public Property SpellCheckMode As SpellCheckMode
        ''' <summary>
        ''' The value is only stored: AskUser always shows the same plain dialog, unlike DevExpress,
        ''' which shows a Word-style or Outlook-style spelling form according to this setting.
        ''' </summary>
        Public Property SpellingFormType As SpellingFormType
        Public Property UseSharedDictionaries As Boolean = True

        Public Sub New()
        End Sub

        Public Sub New(ByVal container As IContainer)
            container.Add(Me)
        End Sub

        ''' <summary>
        ''' The body is empty, so no spelling entries ever reach the control's context menu, unlike
        ''' DevExpress, where this turns the suggestion menu on or off for that control.
        ''' </summary>
        Public Sub SetShowSpellCheckMenu(ByVal control As Control, ByVal value As Boolean)
        End Sub

        ''' <summary>
        ''' The body is empty and the options are dropped, unlike DevExpress, which applies them to
        ''' that one control.
        ''' </summary>
        Public Sub SetSpellCheckerOptions(ByVal control As Control, ByVal options As OptionsSpelling)
        End Sub

        Public Sub SetCanCheckText(ByVal control As Control, ByVal value As Boolean)
            _canCheck(control) = value
        End Sub

        Private ReadOnly Property AllDictionaries As IEnumerable(Of SpellCheckerDictionaryBase)
            Get
                Dim fromStorages As IEnumerable(Of SpellCheckerDictionaryBase) = If(UseSharedDictionaries, SharedDictionaryStorage.Storages.SelectMany(Function(s) s.Dictionaries), Enumerable.Empty(Of SpellCheckerDictionaryBase)())
                Return Dictionaries.Concat(fromStorages)
            End Get
        End Property

        ' A word is right when a dictionary holds it (or as written in lower case), or it was ignored.
        Public Function IsMisspelledWord(ByVal word As String) As Boolean
            If _ignored.Contains(word) OrElse word.Any(Function(c) Char.IsDigit(c)) Then Return False
            Dim dictionaries As SpellCheckerDictionaryBase() = AllDictionaries.ToArray()
            If dictionaries.Length = 0 Then Return False
            Return Not dictionaries.Any(Function(d) d.Contains(word) OrElse d.Contains(word.ToLower(Culture)))
        End Function

        Public Function GetSuggestions(ByVal word As String) As String()
            Return AllDictionaries.SelectMany(Function(d) d.Suggest(word)).Distinct().Take(10).ToArray()
        End Function

        ' Checks the text boxes of the container and those within it; False when the user cancels.
        Public Function CheckContainer(ByVal container As Control) As Boolean
            For Each c As Control In container.Controls
                If Not CheckContainer(c) Then Return False
            Next
            If TypeOf container Is TextBoxBase AndAlso Not (_canCheck.ContainsKey(container) AndAlso Not _canCheck(container)) Then
                Return Check(DirectCast(container, TextBoxBase))
            End If
            Return True
        End Function

        Public Function Check(ByVal box As TextBoxBase) As Boolean
            Dim position As Integer = 0
            Do
                Dim m As Match = Regex.Match(box.Text.Substring(Math.Min(position, box.Text.Length)), "\b[\p{L}']+\b")
                If Not m.Success Then Return True
                Dim start As Integer = position + m.Index
                position = start + m.Length
                If Not IsMisspelledWord(m.Value.Trim("'"c)) Then Continue Do
                box.Select(start, m.Length)
                Dim answer As String = Nothing
                Select Case AskUser(m.Value, answer)
                    Case DialogResult.Cancel
                        Return False
                    Case DialogResult.Yes
                        box.Text = box.Text.Substring(0, start) & answer & box.Text.Substring(start + m.Length)
                        position = start + answer.Length
                    Case DialogResult.Ignore
                        _ignored.Add(m.Value)
                    Case DialogResult.Retry
                        Dim custom As SpellCheckerCustomDictionary = AllDictionaries.OfType(Of SpellCheckerCustomDictionary)().FirstOrDefault()
                        If custom IsNot Nothing Then custom.AddWord(m.Value) Else _ignored.Add(m.Value)
                End Select
            Loop
        End Function

        ' The spelling dialog: Yes = change to the answer, No = ignore once, Ignore = ignore all, Retry = add, Cancel.
        Private Function AskUser(ByVal word As String, ByRef answer As String) As DialogResult
            Using f As New Form() With {.Text = "Spelling", .Width = 380, .Height = 300, .FormBorderStyle = FormBorderStyle.FixedDialog, .StartPosition = FormStartPosition.CenterScreen}
                Dim label As New Label() With {.Text = "Not in dictionary: " & word, .Left = 10, .Top = 10, .Width = 340}
                Dim text As New TextBox() With {.Text = word, .Left = 10, .Top = 35, .Width = 220}
                Dim list As New ListBox() With {.Left = 10, .Top = 65, .Width = 220, .Height = 180}
                list.Items.AddRange(GetSuggestions(word))
                AddHandler list.SelectedIndexChanged, Sub(s, e) text.Text = CStr(list.SelectedItem)
                f.Controls.AddRange(New Control() {label, text, list})
                Dim top As Integer = 35
                For Each b As Tuple(Of String, DialogResult) In {Tuple.Create("Change", DialogResult.Yes), Tuple.Create("Ignore", DialogResult.No), Tuple.Create("Ignore All", DialogResult.Ignore), Tuple.Create("Add", DialogResult.Retry), Tuple.Create("Cancel", DialogResult.Cancel)}
                    f.Controls.Add(New Button() With {.Text = b.Item1, .DialogResult = b.Item2, .Left = 245, .Top = top, .Width = 110})
                    top += 35
                Next
                Dim result As DialogResult = f.ShowDialog()
                answer = text.Text
                Return result
            End Using
        End Function
    End Class
End Namespace

Namespace DevExpress.XtraSpellChecker.Native
    ' Registries of the text controllers and text-box finders for a control type (the stand-in checks any TextBoxBase).
    Public Class SpellCheckTextControllersManager
        Public Shared ReadOnly Property [Default] As New SpellCheckTextControllersManager()
        Private ReadOnly _classes As New Dictionary(Of Type, Type)()

        ''' <summary>
        ''' The mapping is stored but never read, unlike DevExpress, where a registered controller
        ''' decides how the checker reads that control type. Here Check handles only TextBoxBase.
        ''' </summary>
        Public Sub RegisterClass(ByVal controlType As Type, ByVal controllerType As Type)
            _classes(controlType) = controllerType
        End Sub
    End Class

    Public Class SpellCheckTextBoxBaseFinderManager
        Public Shared ReadOnly Property [Default] As New SpellCheckTextBoxBaseFinderManager()
        Private ReadOnly _classes As New Dictionary(Of Type, Type)()

        Public Sub RegisterClass(ByVal controlType As Type, ByVal finderType As Type)
            _classes(controlType) = finderType
        End Sub
    End Class

    Public Class SimpleTextEditTextController
    End Class

    Public Class MemoEditTextBoxFinder
    End Class
End Namespace

Namespace DevExpress.XtraRichEdit.SpellChecker
    ' The controller that lets the spell checker read a rich-edit control's text.
    Public Class RichEditSpellCheckController
    End Class
End Namespace
