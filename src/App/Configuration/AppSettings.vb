Namespace App.Configuration

    ''' <summary>
    ''' Strongly typed access to user preferences, built on ApplicationSettingsBase. Each property
    ''' forwards to the base indexer with a string key equal to its own name. If a property is
    ''' renamed but its key string is not, the indexer throws SettingsPropertyNotFoundException at
    ''' run time. Every setting is user-scoped, so each Windows user gets a separate writable copy.
    ''' Each setting also carries a text default that the settings system converts to the property's
    ''' type when no stored value exists.
    ''' </summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.VisualStudio.Editors.SettingsDesigner.SettingsSingleFileGenerator", "8.0.0.0"),  _
     Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Friend NotInheritable Class AppSettings
        Inherits Global.System.Configuration.ApplicationSettingsBase
        
        ''' <summary>
        ''' The single shared instance handed out by Default. Synchronized makes the settings object
        ''' serialise access to its values across threads. Synchronized is declared to return the
        ''' base SettingsBase type, so the result has to be cast back to AppSettings. The field is
        ''' assigned once, when the type is first used, before any caller can read Default.
        ''' </summary>
        Private Shared defaultInstance As AppSettings = CType(Global.System.Configuration.ApplicationSettingsBase.Synchronized(New AppSettings), AppSettings)
        
#Region "Auto-Save Functionality"
        ''' <summary>
        ''' Records whether AutoSaveSettings has been attached to the application's Shutdown event.
        ''' It starts False, is set to True once inside the lock in Default, and is never reset.
        ''' </summary>
        Private Shared addedHandler As Boolean

        ''' <summary>
        ''' Guards the attach step in Default. Without it, two threads reading Default at the same
        ''' moment could both add the handler, and the save would then run twice at shutdown.
        ''' </summary>
        Private Shared addedHandlerLockObject As New Object

        ''' <summary>
        ''' Shutdown handler attached by Default. It ignores its sender and event arguments. It
        ''' saves only when My.Application.SaveMySettingsOnExit is True, and then hands the
        ''' work to My.Settings.Save().
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
        Private Shared Sub AutoSaveSettings(ByVal sender As Global.System.Object, ByVal e As Global.System.EventArgs)
            ' When this flag is False, the handler writes nothing, so changes made during the
            ' session persist only if something calls Save explicitly.
            If My.Application.SaveMySettingsOnExit Then
                ' The call goes through My.Settings rather than Me, because the
                ' handler is Shared and has no instance of its own to save.
                My.Settings.Save()
            End If
        End Sub
#End Region
        
        ''' <summary>
        ''' Entry point for callers. The first read also wires up auto-save, so the Shutdown handler
        ''' is attached only once Default has been read at least once. Values changed through a
        ''' separately constructed AppSettings never trigger that attachment.
        ''' </summary>
        Public Shared ReadOnly Property [Default]() As AppSettings
            Get
                ' Fast path: after the first successful read the flag is True, and the lock is
                ' skipped entirely.
                If Not addedHandler Then
                    SyncLock addedHandlerLockObject
                        ' Tested again under the lock, because another thread may have attached
                        ' the handler between the outer test and acquiring the lock. Dropping this
                        ' second test would allow a double AddHandler and a double save.
                        If Not addedHandler Then
                            AddHandler My.Application.Shutdown, AddressOf AutoSaveSettings
                            ' Set only after AddHandler has returned. If attaching throws, the
                            ' flag stays False and the next read of Default tries again.
                            addedHandler = True
                        End If
                    End SyncLock
                End If
                ' Always the object created by the field initialiser, whether or not this
                ' particular call attached the handler.
                Return defaultInstance
            End Get
        End Property

        ''' <summary>
        ''' Mono's settings provider writes a setting left at its default (or not read) as an empty
        ''' value, read back as Color.Empty or "": every setting is given its value before saving.
        ''' </summary>
        Public Overrides Sub Save()
            For Each value As Global.System.Configuration.SettingsPropertyValue In Me.PropertyValues
                value.PropertyValue = value.PropertyValue
            Next
            MyBase.Save()
        End Sub
        
        ''' <summary>
        ''' Folder path kept as plain text, with an empty string as the default. Nothing here checks
        ''' that the path exists or is well formed, so callers must handle both an empty value and a
        ''' stale one.
        ''' </summary>
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property GP2SettingGeneralDefaultVSTDirectory() As String 
            Get
                ' The first read of any property makes the base class load every user-scoped value
                ' from its provider. Keys with no stored value fall back to their attribute
                ' default. CType then turns the returned Object back into a String.
                Return CType(Me("GP2SettingGeneralDefaultVSTDirectory"),String)
            End Get
            Set
                ' Assigning through the indexer first raises SettingChanging, where a handler can
                ' cancel the change. PropertyChanged is raised after the value is stored. The new
                ' value lives only in memory until Save runs.
                Me("GP2SettingGeneralDefaultVSTDirectory") = value
            End Set
        End Property
        
        ''' <summary>
        ''' Same pattern as the folder above: an empty default and a verbatim text value with no
        ''' validation on set.
        ''' </summary>
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property GP2SettingGeneralDefaultSoundfontDirectory() As String 
            Get
                Return CType(Me("GP2SettingGeneralDefaultSoundfontDirectory"),String)
            End Get
            Set
                Me("GP2SettingGeneralDefaultSoundfontDirectory") = value
            End Set
        End Property
        
        ''' <summary>
        ''' Text setting with an empty default. It is held as a String, so whatever form the caller
        ''' writes is handed back unchanged.
        ''' </summary>
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property GP2SettingGeneralDefaultSoundfontBank() As String 
            Get
                Return CType(Me("GP2SettingGeneralDefaultSoundfontBank"),String)
            End Get
            Set
                Me("GP2SettingGeneralDefaultSoundfontBank") = value
            End Set
        End Property
        
        ''' <summary>
        ''' Playlist display template held as one string. The default combines the tokens
        ''' &lt;NUM&gt;, &lt;ARTIST&gt;, &lt;ALBUM&gt; and &lt;TITLE&gt; with &lt;SEP&gt; between
        ''' each pair. No parsing happens in this class, so a misspelt or unknown token is stored as
        ''' is. Any checking must happen where the mask is consumed.
        ''' </summary>
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("<NUM> <SEP> <ARTIST> <SEP> <ALBUM> <SEP> <TITLE>")>  _
        Public Property GP2SettingPlaylistDisplayMask() As String 
            Get
                Return CType(Me("GP2SettingPlaylistDisplayMask"),String)
            End Get
            Set
                Me("GP2SettingPlaylistDisplayMask") = value
            End Set
        End Property
        
        ''' <summary>
        ''' Companion to the mask, defaulting to a single hyphen. It is an independent key: changing
        ''' it does not rewrite the mask text, and an empty string is accepted.
        ''' </summary>
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("-")>  _
        Public Property GP2SettingPlaylistDisplayMaskSep() As String 
            Get
                Return CType(Me("GP2SettingPlaylistDisplayMaskSep"),String)
            End Get
            Set
                Me("GP2SettingPlaylistDisplayMaskSep") = value
            End Set
        End Property
        
        ''' <summary>
        ''' Remembered folder, empty by default and stored verbatim. Like every setting here, an
        ''' update reaches disk only when Save runs.
        ''' </summary>
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property GP2SettingGeneralLastSearchDirectory() As String 
            Get
                Return CType(Me("GP2SettingGeneralLastSearchDirectory"),String)
            End Get
            Set
                Me("GP2SettingGeneralLastSearchDirectory") = value
            End Set
        End Property
        
        ''' <summary>
        ''' Boolean built from the text default "False", which the settings system parses to False.
        ''' CType on the returned Object then unboxes it to Boolean.
        ''' </summary>
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property GP2SettingPlaylistDisplayPlaylistItemTooltipHover() As Boolean 
            Get
                Return CType(Me("GP2SettingPlaylistDisplayPlaylistItemTooltipHover"),Boolean)
            End Get
            Set
                Me("GP2SettingPlaylistDisplayPlaylistItemTooltipHover") = value
            End Set
        End Property
        
        ''' <summary>
        ''' Second tooltip flag, also False by default. It is stored separately from the hover flag,
        ''' so both can be True at once, and nothing here makes them exclusive.
        ''' </summary>
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property GP2SettingPlaylistDisplayPlaylistItemTooltipMiddleClick() As Boolean 
            Get
                Return CType(Me("GP2SettingPlaylistDisplayPlaylistItemTooltipMiddleClick"),Boolean)
            End Get
            Set
                Me("GP2SettingPlaylistDisplayPlaylistItemTooltipMiddleClick") = value
            End Set
        End Property
        
        ''' <summary>
        ''' Kept as a String rather than a number, so the default "Auto" can sit alongside numeric
        ''' counts. Code that needs a count must parse it and deal with "Auto" and any other
        ''' non-numeric text itself.
        ''' </summary>
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Auto")>  _
        Public Property GP2SettingGeneralCustomNbSpeakers() As String 
            Get
                Return CType(Me("GP2SettingGeneralCustomNbSpeakers"),String)
            End Get
            Set
                Me("GP2SettingGeneralCustomNbSpeakers") = value
            End Set
        End Property
        
        ''' <summary>
        ''' The only Boolean in this class whose default is True, so a fresh profile starts with
        ''' this option switched on.
        ''' </summary>
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property GP2SettingGeneralDisplayFrequencyBar() As Boolean 
            Get
                Return CType(Me("GP2SettingGeneralDisplayFrequencyBar"),Boolean)
            End Get
            Set
                Me("GP2SettingGeneralDisplayFrequencyBar") = value
            End Set
        End Property
        
        ''' <summary>
        ''' False by default. The property only records the choice; applying it to a window is left
        ''' to the code that reads it.
        ''' </summary>
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property GP2SettingGeneralAlwaysOnTop() As Boolean 
            Get
                Return CType(Me("GP2SettingGeneralAlwaysOnTop"),Boolean)
            End Get
            Set
                Me("GP2SettingGeneralAlwaysOnTop") = value
            End Set
        End Property
        
        ''' <summary>
        ''' The default is written as three comma-separated numbers, which the Color converter reads
        ''' as red, green and blue with full alpha. "105, 130, 215" therefore gives R=105, G=130,
        ''' B=215, A=255. A colour built this way is not a named colour, even if its numbers match
        ''' one.
        ''' </summary>
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("105, 130, 215")>  _
        Public Property GP2SettingAppearanceGeneralColorBorder() As Global.System.Drawing.Color 
            Get
                Return CType(Me("GP2SettingAppearanceGeneralColorBorder"),Global.System.Drawing.Color)
            End Get
            Set
                Me("GP2SettingAppearanceGeneralColorBorder") = value
            End Set
        End Property
        
        ''' <summary>
        ''' First of two general background colours, defaulting to 215, 225, 240. That is lighter on
        ''' every channel than Back2's default of 150, 170, 230, but nothing keeps that relationship
        ''' once a user edits either value.
        ''' </summary>
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("215, 225, 240")>  _
        Public Property GP2SettingAppearanceGeneralColorBack1() As Global.System.Drawing.Color 
            Get
                Return CType(Me("GP2SettingAppearanceGeneralColorBack1"),Global.System.Drawing.Color)
            End Get
            Set
                Me("GP2SettingAppearanceGeneralColorBack1") = value
            End Set
        End Property
        
        ''' <summary>
        ''' Second general background colour. Changing only one of Back1 and Back2 leaves the other
        ''' at its stored or default value.
        ''' </summary>
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("150, 170, 230")>  _
        Public Property GP2SettingAppearanceGeneralColorBack2() As Global.System.Drawing.Color 
            Get
                Return CType(Me("GP2SettingAppearanceGeneralColorBack2"),Global.System.Drawing.Color)
            End Get
            Set
                Me("GP2SettingAppearanceGeneralColorBack2") = value
            End Set
        End Property
        
        ''' <summary>
        ''' Named-colour default: "Black" resolves to the known colour Black. Color equality
        ''' compares the name state as well as ARGB. So a value loaded from the text "0, 0, 0" would
        ''' not compare equal to this default with Equals, even though its channels match.
        ''' </summary>
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Black")>  _
        Public Property GP2SettingAppearanceVolumeColorBack() As Global.System.Drawing.Color 
            Get
                Return CType(Me("GP2SettingAppearanceVolumeColorBack"),Global.System.Drawing.Color)
            End Get
            Set
                Me("GP2SettingAppearanceVolumeColorBack") = value
            End Set
        End Property
        
        ''' <summary>
        ''' Button face colour, default WhiteSmoke. It is a separate key from the hover colour, so
        ''' the hover shade is never derived from the face colour.
        ''' </summary>
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("WhiteSmoke")>  _
        Public Property GP2SettingAppearanceButtonsColorFace() As Global.System.Drawing.Color 
            Get
                Return CType(Me("GP2SettingAppearanceButtonsColorFace"),Global.System.Drawing.Color)
            End Get
            Set
                Me("GP2SettingAppearanceButtonsColorFace") = value
            End Set
        End Property
        
        ''' <summary>
        ''' Hover colour, default Gainsboro, a shade darker than the WhiteSmoke face default.
        ''' Restyling buttons means setting both keys.
        ''' </summary>
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Gainsboro")>  _
        Public Property GP2SettingAppearanceButtonsColorHover() As Global.System.Drawing.Color 
            Get
                Return CType(Me("GP2SettingAppearanceButtonsColorHover"),Global.System.Drawing.Color)
            End Get
            Set
                Me("GP2SettingAppearanceButtonsColorHover") = value
            End Set
        End Property
        
        ''' <summary>
        ''' Button caption colour, default Black. A dark face colour set without also changing this
        ''' one keeps black text.
        ''' </summary>
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Black")>  _
        Public Property GP2SettingAppearanceButtonsColorText() As Global.System.Drawing.Color 
            Get
                Return CType(Me("GP2SettingAppearanceButtonsColorText"),Global.System.Drawing.Color)
            End Get
            Set
                Me("GP2SettingAppearanceButtonsColorText") = value
            End Set
        End Property
        
        ''' <summary>
        ''' First of three title bar background colours, with defaults LightSteelBlue, White and
        ''' LightSteelBlue. Back1 and Back3 share a default but are stored under separate keys.
        ''' </summary>
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("LightSteelBlue")>  _
        Public Property GP2SettingAppearanceTitleBarColorBack1() As Global.System.Drawing.Color 
            Get
                Return CType(Me("GP2SettingAppearanceTitleBarColorBack1"),Global.System.Drawing.Color)
            End Get
            Set
                Me("GP2SettingAppearanceTitleBarColorBack1") = value
            End Set
        End Property
        
        ''' <summary>
        ''' Middle title bar background colour, default White, independent of the other two.
        ''' </summary>
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("White")>  _
        Public Property GP2SettingAppearanceTitleBarColorBack2() As Global.System.Drawing.Color 
            Get
                Return CType(Me("GP2SettingAppearanceTitleBarColorBack2"),Global.System.Drawing.Color)
            End Get
            Set
                Me("GP2SettingAppearanceTitleBarColorBack2") = value
            End Set
        End Property
        
        ''' <summary>
        ''' Third title bar background colour. Changing Back1 does not carry over here, even though
        ''' both start as LightSteelBlue.
        ''' </summary>
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("LightSteelBlue")>  _
        Public Property GP2SettingAppearanceTitleBarColorBack3() As Global.System.Drawing.Color 
            Get
                Return CType(Me("GP2SettingAppearanceTitleBarColorBack3"),Global.System.Drawing.Color)
            End Get
            Set
                Me("GP2SettingAppearanceTitleBarColorBack3") = value
            End Set
        End Property
        
        ''' <summary>
        ''' Title bar text colour, default Black. It is kept apart from the time colour that
        ''' follows.
        ''' </summary>
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Black")>  _
        Public Property GP2SettingAppearanceTitleBarColorText() As Global.System.Drawing.Color 
            Get
                Return CType(Me("GP2SettingAppearanceTitleBarColorText"),Global.System.Drawing.Color)
            End Get
            Set
                Me("GP2SettingAppearanceTitleBarColorText") = value
            End Set
        End Property
        
        ''' <summary>
        ''' Title bar time colour, default SteelBlue, stored under its own key.
        ''' </summary>
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("SteelBlue")>  _
        Public Property GP2SettingAppearanceTitleBarColorTime() As Global.System.Drawing.Color 
            Get
                Return CType(Me("GP2SettingAppearanceTitleBarColorTime"),Global.System.Drawing.Color)
            End Get
            Set
                Me("GP2SettingAppearanceTitleBarColorTime") = value
            End Set
        End Property
        
        ''' <summary>
        ''' This key lacks the Color word the other keys carry, but it is still a Color setting,
        ''' default White. The key string must stay spelled exactly as the property name.
        ''' </summary>
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("White")>  _
        Public Property GP2SettingAppearanceTitleBarVBar1() As Global.System.Drawing.Color 
            Get
                Return CType(Me("GP2SettingAppearanceTitleBarVBar1"),Global.System.Drawing.Color)
            End Get
            Set
                Me("GP2SettingAppearanceTitleBarVBar1") = value
            End Set
        End Property
        
        ''' <summary>
        ''' Partner of VBar1, default MediumSlateBlue. The two are independent keys.
        ''' </summary>
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("MediumSlateBlue")>  _
        Public Property GP2SettingAppearanceTitleBarVBar2() As Global.System.Drawing.Color 
            Get
                Return CType(Me("GP2SettingAppearanceTitleBarVBar2"),Global.System.Drawing.Color)
            End Get
            Set
                Me("GP2SettingAppearanceTitleBarVBar2") = value
            End Set
        End Property
        
        ''' <summary>
        ''' Frequency bar foreground colour, default Black. The frequency bar has five colours in
        ''' all: Fore, InactiveLed, ActiveLed, Start and End.
        ''' </summary>
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Black")>  _
        Public Property GP2SettingAppearanceMainFrequencyBarColorFore() As Global.System.Drawing.Color 
            Get
                Return CType(Me("GP2SettingAppearanceMainFrequencyBarColorFore"),Global.System.Drawing.Color)
            End Get
            Set
                Me("GP2SettingAppearanceMainFrequencyBarColorFore") = value
            End Set
        End Property
        
        ''' <summary>
        ''' Inactive LED colour, default Green, a darker partner to the LightGreen active default.
        ''' </summary>
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Green")>  _
        Public Property GP2SettingAppearanceMainFrequencyBarColorInactiveLed() As Global.System.Drawing.Color 
            Get
                Return CType(Me("GP2SettingAppearanceMainFrequencyBarColorInactiveLed"),Global.System.Drawing.Color)
            End Get
            Set
                Me("GP2SettingAppearanceMainFrequencyBarColorInactiveLed") = value
            End Set
        End Property
        
        ''' <summary>
        ''' Active LED colour, default LightGreen. Nothing ties it to the inactive colour, so the
        ''' two may be set equal.
        ''' </summary>
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("LightGreen")>  _
        Public Property GP2SettingAppearanceMainFrequencyBarColorActiveLed() As Global.System.Drawing.Color 
            Get
                Return CType(Me("GP2SettingAppearanceMainFrequencyBarColorActiveLed"),Global.System.Drawing.Color)
            End Get
            Set
                Me("GP2SettingAppearanceMainFrequencyBarColorActiveLed") = value
            End Set
        End Property
        
        ''' <summary>
        ''' Start colour, default Yellow, paired with the End colour below.
        ''' </summary>
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Yellow")>  _
        Public Property GP2SettingAppearanceMainFrequencyBarColorStart() As Global.System.Drawing.Color 
            Get
                Return CType(Me("GP2SettingAppearanceMainFrequencyBarColorStart"),Global.System.Drawing.Color)
            End Get
            Set
                Me("GP2SettingAppearanceMainFrequencyBarColorStart") = value
            End Set
        End Property
        
        ''' <summary>
        ''' End colour, default Red. The Start and End pair is stored as two plain colours, with no
        ''' blending or step count held here.
        ''' </summary>
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Red")>  _
        Public Property GP2SettingAppearanceMainFrequencyBarColorEnd() As Global.System.Drawing.Color 
            Get
                Return CType(Me("GP2SettingAppearanceMainFrequencyBarColorEnd"),Global.System.Drawing.Color)
            End Get
            Set
                Me("GP2SettingAppearanceMainFrequencyBarColorEnd") = value
            End Set
        End Property
        
        ''' <summary>
        ''' About text colour, default SteelBlue. The active variant further down defaults to Red
        ''' and is a separate key.
        ''' </summary>
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("SteelBlue")>  _
        Public Property GP2SettingAppearanceMainAboutColorText() As Global.System.Drawing.Color 
            Get
                Return CType(Me("GP2SettingAppearanceMainAboutColorText"),Global.System.Drawing.Color)
            End Get
            Set
                Me("GP2SettingAppearanceMainAboutColorText") = value
            End Set
        End Property
        
        ''' <summary>
        ''' Matrix background colour, default Black.
        ''' </summary>
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Black")>  _
        Public Property GP2SettingAppearanceMainMatrixColorBack() As Global.System.Drawing.Color 
            Get
                Return CType(Me("GP2SettingAppearanceMainMatrixColorBack"),Global.System.Drawing.Color)
            End Get
            Set
                Me("GP2SettingAppearanceMainMatrixColorBack") = value
            End Set
        End Property
        
        ''' <summary>
        ''' Matrix text colour, default DodgerBlue, the same default as the active digit and the
        ''' BtnFx text colours but stored separately.
        ''' </summary>
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("DodgerBlue")>  _
        Public Property GP2SettingAppearanceMainMatrixColorText() As Global.System.Drawing.Color 
            Get
                Return CType(Me("GP2SettingAppearanceMainMatrixColorText"),Global.System.Drawing.Color)
            End Get
            Set
                Me("GP2SettingAppearanceMainMatrixColorText") = value
            End Set
        End Property
        
        ''' <summary>
        ''' Digits background colour, default Black. The three digit colours are Back, Inactive
        ''' (Navy) and Active (DodgerBlue).
        ''' </summary>
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Black")>  _
        Public Property GP2SettingAppearanceMainDigitsColorBack() As Global.System.Drawing.Color 
            Get
                Return CType(Me("GP2SettingAppearanceMainDigitsColorBack"),Global.System.Drawing.Color)
            End Get
            Set
                Me("GP2SettingAppearanceMainDigitsColorBack") = value
            End Set
        End Property
        
        ''' <summary>
        ''' Inactive digit colour, default Navy, a darker blue than the active default.
        ''' </summary>
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Navy")>  _
        Public Property GP2SettingAppearanceMainDigitsColorInactive() As Global.System.Drawing.Color 
            Get
                Return CType(Me("GP2SettingAppearanceMainDigitsColorInactive"),Global.System.Drawing.Color)
            End Get
            Set
                Me("GP2SettingAppearanceMainDigitsColorInactive") = value
            End Set
        End Property
        
        ''' <summary>
        ''' Active digit colour, default DodgerBlue.
        ''' </summary>
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("DodgerBlue")>  _
        Public Property GP2SettingAppearanceMainDigitsColorActive() As Global.System.Drawing.Color 
            Get
                Return CType(Me("GP2SettingAppearanceMainDigitsColorActive"),Global.System.Drawing.Color)
            End Get
            Set
                Me("GP2SettingAppearanceMainDigitsColorActive") = value
            End Set
        End Property
        
        ''' <summary>
        ''' Balance bar foreground colour. It uses the same defaults as the frequency bar's Fore,
        ''' InactiveLed and ActiveLed, but under its own keys, so recolouring one bar leaves the
        ''' other unchanged.
        ''' </summary>
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Black")>  _
        Public Property GP2SettingAppearanceMainBalanceBarColorFore() As Global.System.Drawing.Color 
            Get
                Return CType(Me("GP2SettingAppearanceMainBalanceBarColorFore"),Global.System.Drawing.Color)
            End Get
            Set
                Me("GP2SettingAppearanceMainBalanceBarColorFore") = value
            End Set
        End Property
        
        ''' <summary>
        ''' Balance bar inactive LED colour, default Green.
        ''' </summary>
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Green")>  _
        Public Property GP2SettingAppearanceMainBalanceBarColorInactiveLed() As Global.System.Drawing.Color 
            Get
                Return CType(Me("GP2SettingAppearanceMainBalanceBarColorInactiveLed"),Global.System.Drawing.Color)
            End Get
            Set
                Me("GP2SettingAppearanceMainBalanceBarColorInactiveLed") = value
            End Set
        End Property
        
        ''' <summary>
        ''' Balance bar active LED colour, default LightGreen.
        ''' </summary>
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("LightGreen")>  _
        Public Property GP2SettingAppearanceMainBalanceBarColorActiveLed() As Global.System.Drawing.Color 
            Get
                Return CType(Me("GP2SettingAppearanceMainBalanceBarColorActiveLed"),Global.System.Drawing.Color)
            End Get
            Set
                Me("GP2SettingAppearanceMainBalanceBarColorActiveLed") = value
            End Set
        End Property
        
        ''' <summary>
        ''' This key is cased BtnFX, while the text colour below uses BtnFx. Each key string matches
        ''' its own property name, so neither spelling can be changed alone.
        ''' </summary>
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Black")>  _
        Public Property GP2SettingAppearanceMainBtnFXColorBack() As Global.System.Drawing.Color 
            Get
                Return CType(Me("GP2SettingAppearanceMainBtnFXColorBack"),Global.System.Drawing.Color)
            End Get
            Set
                Me("GP2SettingAppearanceMainBtnFXColorBack") = value
            End Set
        End Property
        
        ''' <summary>
        ''' BtnFx text colour, default DodgerBlue, on the Black background above.
        ''' </summary>
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("DodgerBlue")>  _
        Public Property GP2SettingAppearanceMainBtnFxColorText() As Global.System.Drawing.Color 
            Get
                Return CType(Me("GP2SettingAppearanceMainBtnFxColorText"),Global.System.Drawing.Color)
            End Get
            Set
                Me("GP2SettingAppearanceMainBtnFxColorText") = value
            End Set
        End Property
        
        ''' <summary>
        ''' Position bar start colour, default CornflowerBlue, paired with the DarkBlue end colour
        ''' below.
        ''' </summary>
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("CornflowerBlue")>  _
        Public Property GP2SettingAppearanceMainPositionBarColorStart() As Global.System.Drawing.Color 
            Get
                Return CType(Me("GP2SettingAppearanceMainPositionBarColorStart"),Global.System.Drawing.Color)
            End Get
            Set
                Me("GP2SettingAppearanceMainPositionBarColorStart") = value
            End Set
        End Property
        
        ''' <summary>
        ''' Position bar end colour, default DarkBlue.
        ''' </summary>
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("DarkBlue")>  _
        Public Property GP2SettingAppearanceMainPositionBarColorEnd() As Global.System.Drawing.Color 
            Get
                Return CType(Me("GP2SettingAppearanceMainPositionBarColorEnd"),Global.System.Drawing.Color)
            End Get
            Set
                Me("GP2SettingAppearanceMainPositionBarColorEnd") = value
            End Set
        End Property
        
        ''' <summary>
        ''' First of three Peak1 colours. They are declared in the order Low, Hig, Mid, unlike
        ''' Peak2's Low, Mid, Hig. Lookup is by key name, so declaration order has no effect.
        ''' </summary>
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("SlateBlue")>  _
        Public Property GP2SettingAppearanceVolumePeak1ColorLow() As Global.System.Drawing.Color 
            Get
                Return CType(Me("GP2SettingAppearanceVolumePeak1ColorLow"),Global.System.Drawing.Color)
            End Get
            Set
                Me("GP2SettingAppearanceVolumePeak1ColorLow") = value
            End Set
        End Property
        
        ''' <summary>
        ''' Peak1 Hig colour, default Red. It shares that default with Peak2 Hig but is a separate
        ''' key.
        ''' </summary>
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Red")>  _
        Public Property GP2SettingAppearanceVolumePeak1ColorHig() As Global.System.Drawing.Color 
            Get
                Return CType(Me("GP2SettingAppearanceVolumePeak1ColorHig"),Global.System.Drawing.Color)
            End Get
            Set
                Me("GP2SettingAppearanceVolumePeak1ColorHig") = value
            End Set
        End Property
        
        ''' <summary>
        ''' Peak1 Mid colour, default DarkOrange.
        ''' </summary>
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("DarkOrange")>  _
        Public Property GP2SettingAppearanceVolumePeak1ColorMid() As Global.System.Drawing.Color 
            Get
                Return CType(Me("GP2SettingAppearanceVolumePeak1ColorMid"),Global.System.Drawing.Color)
            End Get
            Set
                Me("GP2SettingAppearanceVolumePeak1ColorMid") = value
            End Set
        End Property
        
        ''' <summary>
        ''' Peak2 Low colour, default Lime. The Peak2 defaults are Lime, Yellow and Red, against
        ''' Peak1's SlateBlue, DarkOrange and Red.
        ''' </summary>
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Lime")>  _
        Public Property GP2SettingAppearanceVolumePeak2ColorLow() As Global.System.Drawing.Color 
            Get
                Return CType(Me("GP2SettingAppearanceVolumePeak2ColorLow"),Global.System.Drawing.Color)
            End Get
            Set
                Me("GP2SettingAppearanceVolumePeak2ColorLow") = value
            End Set
        End Property
        
        ''' <summary>
        ''' Peak2 Mid colour, default Yellow.
        ''' </summary>
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Yellow")>  _
        Public Property GP2SettingAppearanceVolumePeak2ColorMid() As Global.System.Drawing.Color 
            Get
                Return CType(Me("GP2SettingAppearanceVolumePeak2ColorMid"),Global.System.Drawing.Color)
            End Get
            Set
                Me("GP2SettingAppearanceVolumePeak2ColorMid") = value
            End Set
        End Property
        
        ''' <summary>
        ''' Peak2 Hig colour, default Red.
        ''' </summary>
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Red")>  _
        Public Property GP2SettingAppearanceVolumePeak2ColorHig() As Global.System.Drawing.Color 
            Get
                Return CType(Me("GP2SettingAppearanceVolumePeak2ColorHig"),Global.System.Drawing.Color)
            End Get
            Set
                Me("GP2SettingAppearanceVolumePeak2ColorHig") = value
            End Set
        End Property
        
        ''' <summary>
        ''' Chk background colour, default Black, paired with White text below.
        ''' </summary>
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Black")>  _
        Public Property GP2SettingAppearanceMainChkColorBack() As Global.System.Drawing.Color 
            Get
                Return CType(Me("GP2SettingAppearanceMainChkColorBack"),Global.System.Drawing.Color)
            End Get
            Set
                Me("GP2SettingAppearanceMainChkColorBack") = value
            End Set
        End Property
        
        ''' <summary>
        ''' Chk text colour, default White.
        ''' </summary>
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("White")>  _
        Public Property GP2SettingAppearanceMainChkColorText() As Global.System.Drawing.Color 
            Get
                Return CType(Me("GP2SettingAppearanceMainChkColorText"),Global.System.Drawing.Color)
            End Get
            Set
                Me("GP2SettingAppearanceMainChkColorText") = value
            End Set
        End Property
        
        ''' <summary>
        ''' Volume active LED colour, default LightSteelBlue. The volume group also has Back
        ''' (Black), InactiveLed, Dial, Text and DialTooMuch.
        ''' </summary>
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("LightSteelBlue")>  _
        Public Property GP2SettingAppearanceVolumeColorActiveLed() As Global.System.Drawing.Color 
            Get
                Return CType(Me("GP2SettingAppearanceVolumeColorActiveLed"),Global.System.Drawing.Color)
            End Get
            Set
                Me("GP2SettingAppearanceVolumeColorActiveLed") = value
            End Set
        End Property
        
        ''' <summary>
        ''' Volume inactive LED colour, default CornflowerBlue. The Dial and Text colours share that
        ''' default but are separate keys.
        ''' </summary>
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("CornflowerBlue")>  _
        Public Property GP2SettingAppearanceVolumeColorInactiveLed() As Global.System.Drawing.Color 
            Get
                Return CType(Me("GP2SettingAppearanceVolumeColorInactiveLed"),Global.System.Drawing.Color)
            End Get
            Set
                Me("GP2SettingAppearanceVolumeColorInactiveLed") = value
            End Set
        End Property
        
        ''' <summary>
        ''' Volume dial colour, default CornflowerBlue. Its alternate, DialTooMuch, is declared much
        ''' further down with default OrangeRed.
        ''' </summary>
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("CornflowerBlue")>  _
        Public Property GP2SettingAppearanceVolumeColorDial() As Global.System.Drawing.Color 
            Get
                Return CType(Me("GP2SettingAppearanceVolumeColorDial"),Global.System.Drawing.Color)
            End Get
            Set
                Me("GP2SettingAppearanceVolumeColorDial") = value
            End Set
        End Property
        
        ''' <summary>
        ''' Volume text colour, default CornflowerBlue.
        ''' </summary>
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("CornflowerBlue")>  _
        Public Property GP2SettingAppearanceVolumeColorText() As Global.System.Drawing.Color 
            Get
                Return CType(Me("GP2SettingAppearanceVolumeColorText"),Global.System.Drawing.Color)
            End Get
            Set
                Me("GP2SettingAppearanceVolumeColorText") = value
            End Set
        End Property
        
        ''' <summary>
        ''' First playlist background colour, default R=215, G=225, B=250, written in numeric form
        ''' like the general backgrounds.
        ''' </summary>
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("215, 225, 250")>  _
        Public Property GP2SettingAppearancePlaylistColorBack1() As Global.System.Drawing.Color 
            Get
                Return CType(Me("GP2SettingAppearancePlaylistColorBack1"),Global.System.Drawing.Color)
            End Get
            Set
                Me("GP2SettingAppearancePlaylistColorBack1") = value
            End Set
        End Property
        
        ''' <summary>
        ''' Second playlist background colour, default 105, 130, 220. The highlighted-item colour
        ''' below has the identical default but its own key, so the two diverge as soon as either is
        ''' edited.
        ''' </summary>
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("105, 130, 220")>  _
        Public Property GP2SettingAppearancePlaylistColorBack2() As Global.System.Drawing.Color 
            Get
                Return CType(Me("GP2SettingAppearancePlaylistColorBack2"),Global.System.Drawing.Color)
            End Get
            Set
                Me("GP2SettingAppearancePlaylistColorBack2") = value
            End Set
        End Property
        
        ''' <summary>
        ''' First of three playlist bar background colours. The defaults LightSteelBlue, White and
        ''' LightSteelBlue mirror the title bar triple, but under different keys.
        ''' </summary>
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("LightSteelBlue")>  _
        Public Property GP2SettingAppearancePlaylistBarColorBack1() As Global.System.Drawing.Color 
            Get
                Return CType(Me("GP2SettingAppearancePlaylistBarColorBack1"),Global.System.Drawing.Color)
            End Get
            Set
                Me("GP2SettingAppearancePlaylistBarColorBack1") = value
            End Set
        End Property
        
        ''' <summary>
        ''' Middle playlist bar background colour, default White.
        ''' </summary>
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("White")>  _
        Public Property GP2SettingAppearancePlaylistBarColorBack2() As Global.System.Drawing.Color 
            Get
                Return CType(Me("GP2SettingAppearancePlaylistBarColorBack2"),Global.System.Drawing.Color)
            End Get
            Set
                Me("GP2SettingAppearancePlaylistBarColorBack2") = value
            End Set
        End Property
        
        ''' <summary>
        ''' Third playlist bar background colour, default LightSteelBlue.
        ''' </summary>
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("LightSteelBlue")>  _
        Public Property GP2SettingAppearancePlaylistBarColorBack3() As Global.System.Drawing.Color 
            Get
                Return CType(Me("GP2SettingAppearancePlaylistBarColorBack3"),Global.System.Drawing.Color)
            End Get
            Set
                Me("GP2SettingAppearancePlaylistBarColorBack3") = value
            End Set
        End Property
        
        ''' <summary>
        ''' Playlist bar text colour, default Black.
        ''' </summary>
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Black")>  _
        Public Property GP2SettingAppearancePlaylistBarColorText() As Global.System.Drawing.Color 
            Get
                Return CType(Me("GP2SettingAppearancePlaylistBarColorText"),Global.System.Drawing.Color)
            End Get
            Set
                Me("GP2SettingAppearancePlaylistBarColorText") = value
            End Set
        End Property
        
        ''' <summary>
        ''' Colour for a dragged playlist item, default SlateBlue.
        ''' </summary>
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("SlateBlue")>  _
        Public Property GP2SettingAppearancePlaylistColorItemDrag() As Global.System.Drawing.Color 
            Get
                Return CType(Me("GP2SettingAppearancePlaylistColorItemDrag"),Global.System.Drawing.Color)
            End Get
            Set
                Me("GP2SettingAppearancePlaylistColorItemDrag") = value
            End Set
        End Property
        
        ''' <summary>
        ''' Highlighted item colour, default 105, 130, 220, which equals the Back2 default
        ''' numerically.
        ''' </summary>
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("105, 130, 220")>  _
        Public Property GP2SettingAppearancePlaylistColorItemHighlighted() As Global.System.Drawing.Color 
            Get
                Return CType(Me("GP2SettingAppearancePlaylistColorItemHighlighted"),Global.System.Drawing.Color)
            End Get
            Set
                Me("GP2SettingAppearancePlaylistColorItemHighlighted") = value
            End Set
        End Property
        
        ''' <summary>
        ''' Selected item background colour, default DarkBlue, paired with White selected text.
        ''' </summary>
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("DarkBlue")>  _
        Public Property GP2SettingAppearancePlaylistColorItemSelectedBack() As Global.System.Drawing.Color 
            Get
                Return CType(Me("GP2SettingAppearancePlaylistColorItemSelectedBack"),Global.System.Drawing.Color)
            End Get
            Set
                Me("GP2SettingAppearancePlaylistColorItemSelectedBack") = value
            End Set
        End Property
        
        ''' <summary>
        ''' Selected item text colour, default White.
        ''' </summary>
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("White")>  _
        Public Property GP2SettingAppearancePlaylistColorItemSelectedText() As Global.System.Drawing.Color 
            Get
                Return CType(Me("GP2SettingAppearancePlaylistColorItemSelectedText"),Global.System.Drawing.Color)
            End Get
            Set
                Me("GP2SettingAppearancePlaylistColorItemSelectedText") = value
            End Set
        End Property
        
        ''' <summary>
        ''' Playlist text colour, default Black. It is distinct from the ItemText key further down,
        ''' which also defaults to Black.
        ''' </summary>
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Black")>  _
        Public Property GP2SettingAppearancePlaylistColorText() As Global.System.Drawing.Color 
            Get
                Return CType(Me("GP2SettingAppearancePlaylistColorText"),Global.System.Drawing.Color)
            End Get
            Set
                Me("GP2SettingAppearancePlaylistColorText") = value
            End Set
        End Property
        
        ''' <summary>
        ''' Playlist loading text colour. It shares the default CornflowerBlue with the loading
        ''' background key below, and the two are stored independently.
        ''' </summary>
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("CornflowerBlue")>  _
        Public Property GP2SettingAppearancePlaylistLoadingColorText() As Global.System.Drawing.Color 
            Get
                Return CType(Me("GP2SettingAppearancePlaylistLoadingColorText"),Global.System.Drawing.Color)
            End Get
            Set
                Me("GP2SettingAppearancePlaylistLoadingColorText") = value
            End Set
        End Property
        
        ''' <summary>
        ''' Playlist search background colour, default WhiteSmoke.
        ''' </summary>
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("WhiteSmoke")>  _
        Public Property GP2SettingAppearancePlaylistSearchColorBack() As Global.System.Drawing.Color 
            Get
                Return CType(Me("GP2SettingAppearancePlaylistSearchColorBack"),Global.System.Drawing.Color)
            End Get
            Set
                Me("GP2SettingAppearancePlaylistSearchColorBack") = value
            End Set
        End Property
        
        ''' <summary>
        ''' Playlist search text colour, default Black.
        ''' </summary>
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Black")>  _
        Public Property GP2SettingAppearancePlaylistSearchColorText() As Global.System.Drawing.Color 
            Get
                Return CType(Me("GP2SettingAppearancePlaylistSearchColorText"),Global.System.Drawing.Color)
            End Get
            Set
                Me("GP2SettingAppearancePlaylistSearchColorText") = value
            End Set
        End Property
        
        ''' <summary>
        ''' First item error colour, default Red. Error2 defaults to GreenYellow under its own key.
        ''' </summary>
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Red")>  _
        Public Property GP2SettingAppearancePlaylistColorItemError1() As Global.System.Drawing.Color 
            Get
                Return CType(Me("GP2SettingAppearancePlaylistColorItemError1"),Global.System.Drawing.Color)
            End Get
            Set
                Me("GP2SettingAppearancePlaylistColorItemError1") = value
            End Set
        End Property
        
        ''' <summary>
        ''' Second item error colour, default GreenYellow.
        ''' </summary>
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("GreenYellow")>  _
        Public Property GP2SettingAppearancePlaylistColorItemError2() As Global.System.Drawing.Color 
            Get
                Return CType(Me("GP2SettingAppearancePlaylistColorItemError2"),Global.System.Drawing.Color)
            End Get
            Set
                Me("GP2SettingAppearancePlaylistColorItemError2") = value
            End Set
        End Property
        
        ''' <summary>
        ''' Active variant of the About text colour, default Red, against SteelBlue for the plain
        ''' one.
        ''' </summary>
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Red")>  _
        Public Property GP2SettingAppearanceMainAboutColorActiveText() As Global.System.Drawing.Color 
            Get
                Return CType(Me("GP2SettingAppearanceMainAboutColorActiveText"),Global.System.Drawing.Color)
            End Get
            Set
                Me("GP2SettingAppearanceMainAboutColorActiveText") = value
            End Set
        End Property
        
        ''' <summary>
        ''' Main text colour, default Black.
        ''' </summary>
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Black")>  _
        Public Property GP2SettingAppearanceMainColorText() As Global.System.Drawing.Color 
            Get
                Return CType(Me("GP2SettingAppearanceMainColorText"),Global.System.Drawing.Color)
            End Get
            Set
                Me("GP2SettingAppearanceMainColorText") = value
            End Set
        End Property
        
        ''' <summary>
        ''' Playlist ItemText colour, default Black. It is a separate key from the plain playlist
        ''' text colour above.
        ''' </summary>
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Black")>  _
        Public Property GP2SettingAppearancePlaylistColorItemText() As Global.System.Drawing.Color 
            Get
                Return CType(Me("GP2SettingAppearancePlaylistColorItemText"),Global.System.Drawing.Color)
            End Get
            Set
                Me("GP2SettingAppearancePlaylistColorItemText") = value
            End Set
        End Property
        
        ''' <summary>
        ''' Playlist loading background colour, default CornflowerBlue.
        ''' </summary>
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("CornflowerBlue")>  _
        Public Property GP2SettingAppearancePlaylistLoadingColorBack() As Global.System.Drawing.Color 
            Get
                Return CType(Me("GP2SettingAppearancePlaylistLoadingColorBack"),Global.System.Drawing.Color)
            End Get
            Set
                Me("GP2SettingAppearancePlaylistLoadingColorBack") = value
            End Set
        End Property
        
        ''' <summary>
        ''' Double parsed from the text "1", giving 1.0. The setter stores any Double unchanged, so
        ''' any range limit has to be applied by the code that uses the value.
        ''' </summary>
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("1")>  _
        Public Property GP2SettingGeneralOpacity() As Double 
            Get
                Return CType(Me("GP2SettingGeneralOpacity"),Double)
            End Get
            Set
                Me("GP2SettingGeneralOpacity") = value
            End Set
        End Property
        
        ''' <summary>
        ''' Random play flag, False by default, stored like the other Booleans.
        ''' </summary>
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property GP2SettingPlayingPreferencesRandomPlay() As Boolean 
            Get
                Return CType(Me("GP2SettingPlayingPreferencesRandomPlay"),Boolean)
            End Get
            Set
                Me("GP2SettingPlayingPreferencesRandomPlay") = value
            End Set
        End Property
        
        ''' <summary>
        ''' Volume dial alternate colour, default OrangeRed, declared apart from the other volume
        ''' colours. Declaration order has no effect on lookup.
        ''' </summary>
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("OrangeRed")>  _
        Public Property GP2SettingAppearanceVolumeColorDialTooMuch() As Global.System.Drawing.Color 
            Get
                Return CType(Me("GP2SettingAppearanceVolumeColorDialTooMuch"),Global.System.Drawing.Color)
            End Get
            Set
                Me("GP2SettingAppearanceVolumeColorDialTooMuch") = value
            End Set
        End Property
        
        ''' <summary>
        ''' Integer parsed from the text "25". No bounds are checked on set, so zero or negative
        ''' values are stored and returned as given.
        ''' </summary>
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("25")>  _
        Public Property GP2SettingGeneralVuMetersResolution() As Integer 
            Get
                Return CType(Me("GP2SettingGeneralVuMetersResolution"),Integer)
            End Get
            Set
                Me("GP2SettingGeneralVuMetersResolution") = value
            End Set
        End Property
        
        ''' <summary>
        ''' Integer parsed from "500", with the same lack of bounds checking as the resolution
        ''' above. The two are independent keys.
        ''' </summary>
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("500")>  _
        Public Property GP2SettingGeneralVuMetersPeakResolution() As Integer 
            Get
                Return CType(Me("GP2SettingGeneralVuMetersPeakResolution"),Integer)
            End Get
            Set
                Me("GP2SettingGeneralVuMetersPeakResolution") = value
            End Set
        End Property
        
        ''' <summary>
        ''' Image path, empty by default. Nothing here checks that the file exists, so callers must
        ''' handle an empty or missing path.
        ''' </summary>
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property GP2SettingAppearanceMainPositionBarPicturePath() As String 
            Get
                Return CType(Me("GP2SettingAppearanceMainPositionBarPicturePath"),String)
            End Get
            Set
                Me("GP2SettingAppearanceMainPositionBarPicturePath") = value
            End Set
        End Property
        
        ''' <summary>
        ''' Playlist background image path, empty by default and stored verbatim.
        ''' </summary>
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property GP2SettingAppearancePlaylistBackgroundImagePath() As String 
            Get
                Return CType(Me("GP2SettingAppearancePlaylistBackgroundImagePath"),String)
            End Get
            Set
                Me("GP2SettingAppearancePlaylistBackgroundImagePath") = value
            End Set
        End Property
        
        ''' <summary>
        ''' Enum default given by member name: "TileFlipXY" converts to WrapMode.TileFlipXY, which
        ''' tiles an image and mirrors alternate tiles on both axes. CType then unboxes the stored
        ''' value to WrapMode.
        ''' </summary>
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("TileFlipXY")>  _
        Public Property GP2SettingAppearancePlaylistBackgroundImageMode() As Global.System.Drawing.Drawing2D.WrapMode 
            Get
                Return CType(Me("GP2SettingAppearancePlaylistBackgroundImageMode"),Global.System.Drawing.Drawing2D.WrapMode)
            End Get
            Set
                Me("GP2SettingAppearancePlaylistBackgroundImageMode") = value
            End Set
        End Property
        
        ''' <summary>
        ''' First playlist tooltip background colour, default SteelBlue, paired with the second
        ''' below.
        ''' </summary>
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("SteelBlue")>  _
        Public Property GP2SettingAppearancePlaylistToolTipColorBack1() As Global.System.Drawing.Color 
            Get
                Return CType(Me("GP2SettingAppearancePlaylistToolTipColorBack1"),Global.System.Drawing.Color)
            End Get
            Set
                Me("GP2SettingAppearancePlaylistToolTipColorBack1") = value
            End Set
        End Property
        
        ''' <summary>
        ''' Second playlist tooltip background colour, default AntiqueWhite.
        ''' </summary>
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("AntiqueWhite")>  _
        Public Property GP2SettingAppearancePlaylistToolTipColorBack2() As Global.System.Drawing.Color 
            Get
                Return CType(Me("GP2SettingAppearancePlaylistToolTipColorBack2"),Global.System.Drawing.Color)
            End Get
            Set
                Me("GP2SettingAppearancePlaylistToolTipColorBack2") = value
            End Set
        End Property
    End Class
End Namespace
