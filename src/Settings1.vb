''' <summary>
''' The program's user settings, kept by ApplicationSettingsBase in user.config: values saved in
''' one run are read back in the next.
''' </summary>
Friend NotInheritable Class Settings1
    Inherits System.Configuration.ApplicationSettingsBase

    ''' <summary>
    ''' Synchronized wraps the one shared instance so that reads and writes from different threads
    ''' pass through a lock. CType is needed because Synchronized returns a SettingsBase. Every
    ''' other part of the program reads and writes its settings through Default.
    ''' </summary>
    Private Shared defaultInstance As Settings1 = CType(Synchronized(New Settings1()), Settings1)

    ''' <summary>
    ''' Values set on this instance stay in memory until Save is called. For that reason, a test
    ''' that expects saved values calls Save before it builds a new form.
    ''' </summary>
    Public Shared ReadOnly Property [Default]() As Settings1
        Get
            Return defaultInstance
        End Get
    End Property

    Public Overrides Sub Save()
        ' Mono's Save writes a setting that was not set in this run as empty: set each to its value.
        For Each p As System.Configuration.SettingsProperty In Properties
            ' Writing back the value just read marks the property as set. A property nobody
            ' touched then gets written with its loaded value or its DefaultSettingValue, for
            ' example 15 for outn_pre.
            Me(p.Name) = Me(p.Name)
        Next
        ' The base Save must come after the loop, because the loop is what makes every property
        ' count as set.
        MyBase.Save()
    End Sub

    ''' <summary>
    ''' The five keyword settings start empty. The start-up test saves keyword1 and keyword2, and
    ''' those two come back as the items of Form1's keyword list, in that order.
    ''' </summary>
    <System.Configuration.UserScopedSetting(), System.Configuration.DefaultSettingValue("")> _
    Public Property keyword1() As String
        Get
            ' The base indexer holds values as Object, so each getter casts back to the declared
            ' type.
            Return CType(Me("keyword1"), String)
        End Get
        Set(ByVal value As String)
            Me("keyword1") = value
        End Set
    End Property

    <System.Configuration.UserScopedSetting(), System.Configuration.DefaultSettingValue("")> _
    Public Property keyword2() As String
        Get
            Return CType(Me("keyword2"), String)
        End Get
        Set(ByVal value As String)
            Me("keyword2") = value
        End Set
    End Property

    <System.Configuration.UserScopedSetting(), System.Configuration.DefaultSettingValue("")> _
    Public Property keyword3() As String
        Get
            Return CType(Me("keyword3"), String)
        End Get
        Set(ByVal value As String)
            Me("keyword3") = value
        End Set
    End Property

    <System.Configuration.UserScopedSetting(), System.Configuration.DefaultSettingValue("")> _
    Public Property keyword4() As String
        Get
            Return CType(Me("keyword4"), String)
        End Get
        Set(ByVal value As String)
            Me("keyword4") = value
        End Set
    End Property

    <System.Configuration.UserScopedSetting(), System.Configuration.DefaultSettingValue("")> _
    Public Property keyword5() As String
        Get
            Return CType(Me("keyword5"), String)
        End Get
        Set(ByVal value As String)
            Me("keyword5") = value
        End Set
    End Property

    ''' <summary>
    ''' The default is one string whose pieces are separated by "|". This class only stores it and
    ''' returns it; splitting it is up to whoever reads it.
    ''' </summary>
    <System.Configuration.UserScopedSetting(), System.Configuration.DefaultSettingValue("n|context|lf|（|pth|）|lf|")> _
    Public Property set_out() As String
        Get
            Return CType(Me("set_out"), String)
        End Get
        Set(ByVal value As String)
            Me("set_out") = value
        End Set
    End Property

    ''' <summary>
    ''' The default is text that the settings system turns into a Font through the Font type
    ''' converter, in "name, size" form. hl_now paints a previous hit back with basefont while
    ''' chk_hl_t1 or chk_hl_t2 is not ticked.
    ''' </summary>
    <System.Configuration.UserScopedSetting(), System.Configuration.DefaultSettingValue("宋体, 10.5pt")> _
    Public Property basefont() As Font
        Get
            Return CType(Me("basefont"), Font)
        End Get
        Set(ByVal value As Font)
            Me("basefont") = value
        End Set
    End Property

    ''' <summary>
    ''' highlight paints every hit that is not the current one with hlfont, hlforecolor and
    ''' hlbackcolor. By default that is white text on fuchsia.
    ''' </summary>
    <System.Configuration.UserScopedSetting(), System.Configuration.DefaultSettingValue("宋体, 10.5pt")> _
    Public Property hlfont() As Font
        Get
            Return CType(Me("hlfont"), Font)
        End Get
        Set(ByVal value As Font)
            Me("hlfont") = value
        End Set
    End Property

    ''' <summary>
    ''' hl_now paints the current hit with hlnowfont, hlnowforecolor and hlnowbackcolor. By default
    ''' that is black text on yellow.
    ''' </summary>
    <System.Configuration.UserScopedSetting(), System.Configuration.DefaultSettingValue("宋体, 10.5pt")> _
    Public Property hlnowfont() As Font
        Get
            Return CType(Me("hlnowfont"), Font)
        End Get
        Set(ByVal value As Font)
            Me("hlnowfont") = value
        End Set
    End Property

    ''' <summary>
    ''' Colour defaults are colour names, which the Color converter resolves when the setting is
    ''' first read.
    ''' </summary>
    <System.Configuration.UserScopedSetting(), System.Configuration.DefaultSettingValue("Black")> _
    Public Property baseforecolor() As Color
        Get
            Return CType(Me("baseforecolor"), Color)
        End Get
        Set(ByVal value As Color)
            Me("baseforecolor") = value
        End Set
    End Property

    <System.Configuration.UserScopedSetting(), System.Configuration.DefaultSettingValue("White")> _
    Public Property basebackcolor() As Color
        Get
            Return CType(Me("basebackcolor"), Color)
        End Get
        Set(ByVal value As Color)
            Me("basebackcolor") = value
        End Set
    End Property

    <System.Configuration.UserScopedSetting(), System.Configuration.DefaultSettingValue("White")> _
    Public Property hlforecolor() As Color
        Get
            Return CType(Me("hlforecolor"), Color)
        End Get
        Set(ByVal value As Color)
            Me("hlforecolor") = value
        End Set
    End Property

    <System.Configuration.UserScopedSetting(), System.Configuration.DefaultSettingValue("Fuchsia")> _
    Public Property hlbackcolor() As Color
        Get
            Return CType(Me("hlbackcolor"), Color)
        End Get
        Set(ByVal value As Color)
            Me("hlbackcolor") = value
        End Set
    End Property

    <System.Configuration.UserScopedSetting(), System.Configuration.DefaultSettingValue("Black")> _
    Public Property hlnowforecolor() As Color
        Get
            Return CType(Me("hlnowforecolor"), Color)
        End Get
        Set(ByVal value As Color)
            Me("hlnowforecolor") = value
        End Set
    End Property

    <System.Configuration.UserScopedSetting(), System.Configuration.DefaultSettingValue("Yellow")> _
    Public Property hlnowbackcolor() As Color
        Get
            Return CType(Me("hlnowbackcolor"), Color)
        End Get
        Set(ByVal value As Color)
            Me("hlnowbackcolor") = value
        End Set
    End Property

    ''' <summary>
    ''' out starts the snippet this many characters before the match, but never before 0. Example:
    ''' with 15 and a match at index 40, the start is 25. With a match at index 10, Math.Max gives
    ''' 0.
    ''' </summary>
    <System.Configuration.UserScopedSetting(), System.Configuration.DefaultSettingValue("15")> _
    Public Property outn_pre() As Integer
        Get
            Return CType(Me("outn_pre"), Integer)
        End Get
        Set(ByVal value As Integer)
            Me("outn_pre") = value
        End Set
    End Property

    ''' <summary>
    ''' out ends the snippet this many characters after the end of the match, but not past the end
    ''' of the text. Example: text length 50, match at 40 with length 2: Math.Min(50, 57) gives 50.
    ''' </summary>
    <System.Configuration.UserScopedSetting(), System.Configuration.DefaultSettingValue("15")> _
    Public Property outn_next() As Integer
        Get
            Return CType(Me("outn_next"), Integer)
        End Get
        Set(ByVal value As Integer)
            Me("outn_next") = value
        End Set
    End Property

    ''' <summary>
    ''' When True, out cuts the snippet by the two counts alone. When False, it also looks for
    ''' outchr_pre and outchr_next inside those bounds.
    ''' </summary>
    <System.Configuration.UserScopedSetting(), System.Configuration.DefaultSettingValue("True")> _
    Public Property basic_out() As Boolean
        Get
            Return CType(Me("basic_out"), Boolean)
        End Get
        Set(ByVal value As Boolean)
            Me("basic_out") = value
        End Set
    End Property

    ''' <summary>
    ''' out searches for this string backwards, with LastIndexOf, among the characters before the
    ''' match. An empty value turns the cut off.
    ''' </summary>
    <System.Configuration.UserScopedSetting(), System.Configuration.DefaultSettingValue("")> _
    Public Property outchr_pre() As String
        Get
            Return CType(Me("outchr_pre"), String)
        End Get
        Set(ByVal value As String)
            Me("outchr_pre") = value
        End Set
    End Property

    ''' <summary>
    ''' out searches for this string forwards from the end of the match, up to the count limit. An
    ''' empty value turns the cut off.
    ''' </summary>
    <System.Configuration.UserScopedSetting(), System.Configuration.DefaultSettingValue("")> _
    Public Property outchr_next() As String
        Get
            Return CType(Me("outchr_next"), String)
        End Get
        Set(ByVal value As String)
            Me("outchr_next") = value
        End Set
    End Property

    ''' <summary>
    ''' Example: text "ab。cd苹果" with pre "。" and the match at 5. ks is 0, and LastIndexOf finds the
    ''' "。" at 2. With False, ks becomes 3, so the snippet starts at "cd". With True it stays 2, so
    ''' the mark is kept.
    ''' </summary>
    <System.Configuration.UserScopedSetting(), System.Configuration.DefaultSettingValue("False")> _
    Public Property prechr_ild() As Boolean
        Get
            Return CType(Me("prechr_ild"), Boolean)
        End Get
        Set(ByVal value As Boolean)
            Me("prechr_ild") = value
        End Set
    End Property

    ''' <summary>
    ''' When True, js moves past outchr_next so the snippet includes it. When False, the snippet
    ''' ends just before it.
    ''' </summary>
    <System.Configuration.UserScopedSetting(), System.Configuration.DefaultSettingValue("False")> _
    Public Property nextchr_ild() As Boolean
        Get
            Return CType(Me("nextchr_ild"), Boolean)
        End Get
        Set(ByVal value As Boolean)
            Me("nextchr_ild") = value
        End Set
    End Property
End Class
