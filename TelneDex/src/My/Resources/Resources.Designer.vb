Namespace My.Resources
    
    '''<summary>
    '''  A strongly-typed resource class, for looking up localized strings, etc.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "4.0.0.0"),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.Microsoft.VisualBasic.HideModuleNameAttribute()>  _
    Friend Module Resources
        
        Private resourceMan As Global.System.Resources.ResourceManager
        
        Private resourceCulture As Global.System.Globalization.CultureInfo
        
        '''<summary>
        '''  Returns the cached ResourceManager instance used by this class.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("TelneDex.Resources", GetType(Resources).Assembly)
                    resourceMan = temp
                End If
                Return resourceMan
            End Get
        End Property
        
        '''<summary>
        '''  Overrides the current thread's CurrentUICulture property for all
        '''  resource lookups using this strongly typed resource class.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Friend Property Culture() As Global.System.Globalization.CultureInfo
            Get
                Return resourceCulture
            End Get
            Set
                resourceCulture = value
            End Set
        End Property
        
        Friend ReadOnly Property TELNEDEX9600() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("TELNEDEX9600", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property TELNEDEX9700() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("TELNEDEX9700", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property TELNEDEX_345() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("TELNEDEX_345", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property UnloaderGripperRail() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("UnloaderGripperRail", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property UnloaderforHomingRoutine() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("UnloaderforHomingRoutine", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property _162001() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("_162001", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property _date() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("_date", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property _error() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("_error", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property _Exit() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("_Exit", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property _new() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("_new", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property A90() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("A90", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property arrowdownright() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("arrowdownright", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property arrowdownrn() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("arrowdownrn", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property Autoloader() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Autoloader", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property Autoloader_Left() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Autoloader_Left", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property Autoloader_Right() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Autoloader_Right", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property B_Box() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("B_Box", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property B_Circle() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("B_Circle", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property B_CSK() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("B_CSK", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property B_Hole() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("B_Hole", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property B_Slot() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("B_Slot", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property Back() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Back", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property Back1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Back1", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property BarBackground() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("BarBackground", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property BevelOriginPosition() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("BevelOriginPosition", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property BK_Box() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("BK_Box", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property Bk_Circle() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Bk_Circle", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property BK_CSD() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("BK_CSD", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property BK_Hole() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("BK_Hole", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property BK_Slot() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("BK_Slot", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property Black_Plus() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Black_Plus", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property Blue_fullBg_noSideText() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Blue_fullBg_noSideText", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property book() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("book", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property book_open() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("book_open", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property btn64() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("btn64", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property building() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("building", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property button_addCollection() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("button_addCollection", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property button_smallblue_search() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("button_smallblue_search", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property button_smallblue_search2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("button_smallblue_search2", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property ButtonDown() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("ButtonDown", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property ButtonLeft() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("ButtonLeft", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property ButtonRight() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("ButtonRight", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property ButtonUp() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("ButtonUp", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property calculator() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("calculator", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property calendar() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("calendar", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property calendar_view_month() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("calendar_view_month", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property camera() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("camera", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property cancel() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("cancel", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property chart_bar() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("chart_bar", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property chart_curve() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("chart_curve", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property chart_pie() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("chart_pie", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property Cut() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Cut", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property database() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("database", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property database_table() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("database_table", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property Delete_icon() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Delete_icon", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property SoltaLin_Group_10_18() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("SoltaLin_Group_10_18", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property detail() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("detail", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property disk() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("disk", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property DoorImageHinge() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("DoorImageHinge", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property DoorImageLock() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("DoorImageLock", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property DoorMachineBadLogo() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("DoorMachineBadLogo", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property drill() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("drill", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property Drill_Bit_CSD() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Drill_Bit_CSD", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property Drill_Bit_D() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Drill_Bit_D", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property Drill_Bit_EM() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Drill_Bit_EM", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property Drill_Bit_SD() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Drill_Bit_SD", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property edit_undo() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("edit_undo", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property email() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("email", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property exclamation() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("exclamation", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property Exit1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Exit1", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property Exit11() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Exit11", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property export() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("export", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property eye() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("eye", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property F_Box() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("F_Box", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property F_Circle() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("F_Circle", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property F_CSK() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("F_CSK", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property F_Hole() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("F_Hole", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property F_Slot() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("F_Slot", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property flag_blue() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("flag_blue", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property flag_green() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("flag_green", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property flag_orange() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("flag_orange", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property flag_pink() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("flag_pink", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property flag_purple() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("flag_purple", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property flag_red() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("flag_red", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property flag_yellow() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("flag_yellow", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property folder() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("folder", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property font() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("font", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property GBlue() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("GBlue", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property greenplus() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("greenplus", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property help() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("help", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property Home_Gray() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Home_Gray", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property hourglass() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("hourglass", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property house() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("house", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property HoverDark() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("HoverDark", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property HoverLight() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("HoverLight", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property HSK_Chuck() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("HSK_Chuck", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property HSK_Chuck_1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("HSK_Chuck_1", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property icon_magnifyingGlass() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("icon_magnifyingGlass", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property images() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("images", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property Import() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Import", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property import_icon() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("import_icon", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property import1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("import1", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property information() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("information", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property input_mouse() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("input_mouse", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property Jog_Screen_1100_Rb__2_() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Jog_Screen_1100_Rb__2_", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property key() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("key", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property keyboard() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("keyboard", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property L135() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("L135", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property L45() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("L45", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property layers() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("layers", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property layout() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("layout", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property LDoor() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("LDoor", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property link() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("link", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property [lock]() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("lock", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property magnifier() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("magnifier", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property magnifier_zoom_in() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("magnifier_zoom_in", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property magnifier_zoom_out() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("magnifier_zoom_out", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property MAGNIFYEXT() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("MAGNIFYEXT", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property map() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("map", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property MetalGroup1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("MetalGroup1", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property money() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("money", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property money_dollar() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("money_dollar", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property monitor() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("monitor", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property music() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("music", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property NewBack() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("NewBack", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property newFolder() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("newFolder", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property NONE() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("NONE", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property normal() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("normal", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property otherDrive() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("otherDrive", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property page_white_text() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("page_white_text", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property panel_dvdInfo_noTxt() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("panel_dvdInfo_noTxt", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property PanelBG() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("PanelBG", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property PanelBG_Tile() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("PanelBG_Tile", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property Plunger() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Plunger", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property Plunger_Left() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Plunger_Left", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property Plunger_Right() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Plunger_Right", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property Plus() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Plus", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property printer() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("printer", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property PrjMgr() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("PrjMgr", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property project() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("project", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property projects_folder() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("projects_folder", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property projects_folder_badged() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("projects_folder_badged", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property report() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("report", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property Reports() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Reports", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property reports__2_() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("reports__2_", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property reports2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("reports2", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property ReportsSingle() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("ReportsSingle", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property ReportsSingle2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("ReportsSingle2", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property resultset_first() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("resultset_first", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property resultset_last() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("resultset_last", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property resultset_next() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("resultset_next", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property resultset_previous() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("resultset_previous", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property RF1100_500_B_Left() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("RF1100_500_B_Left", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property RF1100_500_B_Right() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("RF1100_500_B_Right", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property RF1100_500_B_X_Left() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("RF1100_500_B_X_Left", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property RF1100_500_B_X_Right() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("RF1100_500_B_X_Right", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property RF1100_500_B_Y_Left() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("RF1100_500_B_Y_Left", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property RF1100_500_B_Y_Right() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("RF1100_500_B_Y_Right", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property RF1100_500_B_Z_Left() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("RF1100_500_B_Z_Left", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property RF1100_500_B_Z_Right() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("RF1100_500_B_Z_Right", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property RF1100_500_F_Left() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("RF1100_500_F_Left", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property RF1100_500_F_Right() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("RF1100_500_F_Right", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property RF1100_500_F_X_Left() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("RF1100_500_F_X_Left", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property RF1100_500_F_X_Right() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("RF1100_500_F_X_Right", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property RF1100_500_F_Y_Left() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("RF1100_500_F_Y_Left", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property RF1100_500_F_Y_Right() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("RF1100_500_F_Y_Right", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property RF1100_500_F_Z_Left() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("RF1100_500_F_Z_Left", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property RF1100_500_F_Z_Right() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("RF1100_500_F_Z_Right", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property RF1100_500_T_Left() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("RF1100_500_T_Left", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property RF1100_500_T_Right() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("RF1100_500_T_Right", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property RF1100_500_T_X_Left() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("RF1100_500_T_X_Left", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property RF1100_500_T_X_Right() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("RF1100_500_T_X_Right", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property RF1100_500_T_Y_Left() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("RF1100_500_T_Y_Left", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property RF1100_500_T_Y_Right() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("RF1100_500_T_Y_Right", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property RF1100_500_T_Z_Left() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("RF1100_500_T_Z_Left", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property RF1100_500_T_Z_Right() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("RF1100_500_T_Z_Right", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property RF1100logo() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("RF1100logo", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property RF1350_600_1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("RF1350_600_1", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property RF1400_500_BK21() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("RF1400_500_BK21", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property RF1400_500_BK21_X() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("RF1400_500_BK21_X", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property RF1400_500_BK21_Z() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("RF1400_500_BK21_Z", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property RF1400_500_BK31() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("RF1400_500_BK31", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property RF1400_500_BK31_X() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("RF1400_500_BK31_X", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property RF1400_500_BK31_Y() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("RF1400_500_BK31_Y", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property RF1400_500_BK31_Z() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("RF1400_500_BK31_Z", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property RF1400_500_BK31L() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("RF1400_500_BK31L", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property RF1400_500_BK31R() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("RF1400_500_BK31R", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property RF1400_500_BK32() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("RF1400_500_BK32", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property RF1400_500_BK32_X() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("RF1400_500_BK32_X", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property RF1400_500_BK32_XX() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("RF1400_500_BK32_XX", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property RF1400_500_BK32_Z() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("RF1400_500_BK32_Z", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property RF1400_500_BT21() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("RF1400_500_BT21", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property RF1400_500_BT21_X() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("RF1400_500_BT21_X", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property RF1400_500_BT21_Z() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("RF1400_500_BT21_Z", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property RF1400_500_BT31() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("RF1400_500_BT31", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property RF1400_500_BT31_X() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("RF1400_500_BT31_X", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property RF1400_500_BT31_Y() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("RF1400_500_BT31_Y", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property RF1400_500_BT31_Z() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("RF1400_500_BT31_Z", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property RF1400_500_BT31L() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("RF1400_500_BT31L", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property RF1400_500_BT31R() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("RF1400_500_BT31R", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property RF1400_500_BT32() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("RF1400_500_BT32", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property RF1400_500_BT32_X() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("RF1400_500_BT32_X", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property RF1400_500_BT32_Z() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("RF1400_500_BT32_Z", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property RF1400_500_BT32_ZZ() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("RF1400_500_BT32_ZZ", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property RF1400_500_FT21() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("RF1400_500_FT21", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property RF1400_500_FT21_X() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("RF1400_500_FT21_X", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property RF1400_500_FT21_Z() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("RF1400_500_FT21_Z", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property RF1400_500_FT31() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("RF1400_500_FT31", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property RF1400_500_FT31_X() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("RF1400_500_FT31_X", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property RF1400_500_FT31_Y() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("RF1400_500_FT31_Y", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property RF1400_500_FT31_Z() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("RF1400_500_FT31_Z", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property RF1400_500_FT31L() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("RF1400_500_FT31L", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property RF1400_500_FT31R() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("RF1400_500_FT31R", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property RF1400_500_FT32() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("RF1400_500_FT32", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property RF1400_500_FT32_X() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("RF1400_500_FT32_X", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property RF1400_500_FT32_XX() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("RF1400_500_FT32_XX", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property RF1400_500_FT32_Z() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("RF1400_500_FT32_Z", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property RF1400_500_TP21() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("RF1400_500_TP21", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property RF1400_500_TP21_X() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("RF1400_500_TP21_X", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property RF1400_500_TP21_Z() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("RF1400_500_TP21_Z", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property RF1400_500_TP31() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("RF1400_500_TP31", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property RF1400_500_TP31_X() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("RF1400_500_TP31_X", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property RF1400_500_TP31_Y() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("RF1400_500_TP31_Y", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property RF1400_500_TP31_Z() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("RF1400_500_TP31_Z", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property RF1400_500_TP31L() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("RF1400_500_TP31L", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property RF1400_500_TP31R() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("RF1400_500_TP31R", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property RF1400_500_TP32() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("RF1400_500_TP32", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property RF1400_500_TP32_X() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("RF1400_500_TP32_X", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property RF1400_500_TP32_Z() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("RF1400_500_TP32_Z", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property RF1400_500_TP32_ZZ() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("RF1400_500_TP32_ZZ", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property RF145_500_L() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("RF145_500_L", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property RF145_500_R() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("RF145_500_R", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property RF345_500_L() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("RF345_500_L", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property RF345_500_L2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("RF345_500_L2", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property RF345_500_R() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("RF345_500_R", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property RF345_500_R2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("RF345_500_R2", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property RF645_600_135() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("RF645_600_135", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property RF645_600_45() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("RF645_600_45", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property RF900_500_B() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("RF900_500_B", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property RF900_500_B_X() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("RF900_500_B_X", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property RF900_500_B_Y() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("RF900_500_B_Y", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property RF900_500_B_Z() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("RF900_500_B_Z", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property RF900_500_F() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("RF900_500_F", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property RF900_500_F_X() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("RF900_500_F_X", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property RF900_500_F_Y() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("RF900_500_F_Y", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property RF900_500_F_Z() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("RF900_500_F_Z", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property RF900_500_T() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("RF900_500_T", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property RF900_500_T_X() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("RF900_500_T_X", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property RF900_500_T_Y() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("RF900_500_T_Y", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property RF900_500_T_Z() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("RF900_500_T_Z", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property RF9500_300_Inffed_Outfeed() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("RF9500_300_Inffed_Outfeed", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property Rhino_100_10_18() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Rhino_100_10_18", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property Rhino_1100_10_18() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Rhino_1100_10_18", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property Rhino_1150_10_18() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Rhino_1150_10_18", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property Rhino_1350_10_18() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Rhino_1350_10_18", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property Rhino_1400_10_18() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Rhino_1400_10_18", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property Rhino_145_10_18() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Rhino_145_10_18", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property Rhino_545_10_18() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Rhino_545_10_18", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property Rhino_600_10_18() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Rhino_600_10_18", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property Rhino_900_10_18() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Rhino_900_10_18", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property Rhino_950_10_18() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Rhino_950_10_18", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property Rhino_Equipment_10_18() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Rhino_Equipment_10_18", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property Rhino_GM_300_10_18() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Rhino_GM_300_10_18", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property RHINO_PUSHER_RHINO_PUSHER() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("RHINO_PUSHER_RHINO_PUSHER", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property Rhino_Stop_10_18() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Rhino_Stop_10_18", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property TELNEDEX_1250_22IN() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("TELNEDEX_1250_22IN", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property TELNEDEX_1250_22IN1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("TELNEDEX_1250_22IN1", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property TELNEDEX_214__DMP_() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("TELNEDEX_214__DMP_", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property TELNEDEX_245__DMP_() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("TELNEDEX_245__DMP_", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property TELNEDEX_3_0_1450() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("TELNEDEX_3_0_1450", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property TELNEDEX_3_0_1650__DMP_() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("TELNEDEX_3_0_1650__DMP_", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property TELNEDEX_645() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("TELNEDEX_645", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property TELNEDEX_9500_30IN() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("TELNEDEX_9500_30IN", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property TELNEDEX_DOORFAB_30IN() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("TELNEDEX_DOORFAB_30IN", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property TELNEDEX_EQUIP__DMP_() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("TELNEDEX_EQUIP__DMP_", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property TelneDex100_Splash_Screen() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("TelneDex100_Splash_Screen", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property TelneDex145_Splash_Screen() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("TelneDex145_Splash_Screen", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property telnedex900logo() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("telnedex900logo", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property TelneDexIcon() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("TelneDexIcon", resourceCulture)
                Return CType(obj,System.Drawing.Icon)
            End Get
        End Property
        
        Friend ReadOnly Property telnedexlogo100() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("telnedexlogo100", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property telnedexlogo1150() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("telnedexlogo1150", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property telnedexlogo1400() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("telnedexlogo1400", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property telnedexlogo145() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("telnedexlogo145", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property telnedexlogo145__1_() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("telnedexlogo145__1_", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property telnedexlogo545() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("telnedexlogo545", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property telnedexlogo600() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("telnedexlogo600", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property telnedexlogo950() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("telnedexlogo950", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property RhinoPusher() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("RhinoPusher", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property RhinoPusher_012_Left() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("RhinoPusher_012_Left", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property RhinoPusher_012_Right() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("RhinoPusher_012_Right", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property RhinoPusher_Left() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("RhinoPusher_Left", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property RhinoPusher_Right() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("RhinoPusher_Right", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property RhinoSplash() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("RhinoSplash", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property RhinoStop_logo() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("RhinoStop_logo", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property RhinoStop_Splash_Screen() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("RhinoStop_Splash_Screen", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property search_loop_512() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("search_loop_512", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property server() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("server", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property server_connect() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("server_connect", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property server_database() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("server_database", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property settings_2_32() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("settings_2_32", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property settings_2_48() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("settings_2_48", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property settings_32() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("settings_32", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property settings_48() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("settings_48", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property sitemap() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("sitemap", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property sitemap_color() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("sitemap_color", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property Splash_Screen_1100() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Splash_Screen_1100", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property Splash_Screen_1150() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Splash_Screen_1150", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property Splash_Screen_1400() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Splash_Screen_1400", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property Splash_Screen_145() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Splash_Screen_145", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property Splash_Screen_545() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Splash_Screen_545", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property Splash_Screen_600() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Splash_Screen_600", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property Splash_Screen_900() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Splash_Screen_900", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property Splash_Screen_950() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Splash_Screen_950", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property sum() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("sum", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property T_Box() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("T_Box", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property T_Circle() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("T_Circle", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property T_CSK() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("T_CSK", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property T_Hole() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("T_Hole", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property T_Slot() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("T_Slot", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property T135() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("T135", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property T45() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("T45", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property table() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("table", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property TESTPNG1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("TESTPNG1", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property toolbar_find() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("toolbar_find", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property TopRectangle() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("TopRectangle", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property undo() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("undo", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property UPARROW() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("UPARROW", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property upLevel() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("upLevel", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property Vent() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Vent", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property X() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("X", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property XYZDirections() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("XYZDirections", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property zoom_extent16() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("zoom_extent16", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
    End Module
End Namespace
