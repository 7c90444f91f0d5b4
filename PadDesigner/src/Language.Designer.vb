<Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "4.0.0.0"), _
 Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
Friend Class Language

    Private Shared resourceMan As Global.System.Resources.ResourceManager

    Private Shared resourceCulture As Global.System.Globalization.CultureInfo

    Friend Sub New()
    End Sub

    '''<summary>
    '''  Returns the cached ResourceManager instance used by this class.
    '''</summary>
    <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
    Friend Shared ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
        Get
            If Object.ReferenceEquals(resourceMan, Nothing) Then
                Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("PadDesigner.Language", GetType(Language).Assembly)
                resourceMan = temp
            End If
            Return resourceMan
        End Get
    End Property

    '''<summary>
    '''  Overrides the current thread's CurrentUICulture property for all
    '''  resource lookups using this strongly typed resource class.
    '''</summary>
    <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
    Friend Shared Property Culture() As Global.System.Globalization.CultureInfo
        Get
            Return resourceCulture
        End Get
        Set(value As Global.System.Globalization.CultureInfo)
            resourceCulture = value
        End Set
    End Property

    Friend Shared ReadOnly Property Actions() As String
        Get
            Return ResourceManager.GetString("Actions", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property Add() As String
        Get
            Return ResourceManager.GetString("Add", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property Advanced() As String
        Get
            Return ResourceManager.GetString("Advanced", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property All() As String
        Get
            Return ResourceManager.GetString("All", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property appear() As String
        Get
            Return ResourceManager.GetString("appear", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property Apply() As String
        Get
            Return ResourceManager.GetString("Apply", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property Back() As String
        Get
            Return ResourceManager.GetString("Back", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property Bass() As String
        Get
            Return ResourceManager.GetString("Bass", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property Close() As String
        Get
            Return ResourceManager.GetString("Close", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property Command() As String
        Get
            Return ResourceManager.GetString("Command", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property Commands() As String
        Get
            Return ResourceManager.GetString("Commands", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property Condition() As String
        Get
            Return ResourceManager.GetString("Condition", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property Connect() As String
        Get
            Return ResourceManager.GetString("Connect", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property Copy() As String
        Get
            Return ResourceManager.GetString("Copy", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property Data() As String
        Get
            Return ResourceManager.GetString("Data", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property Delay() As String
        Get
            Return ResourceManager.GetString("Delay", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property Delete() As String
        Get
            Return ResourceManager.GetString("Delete", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property Description() As String
        Get
            Return ResourceManager.GetString("Description", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property Device() As String
        Get
            Return ResourceManager.GetString("Device", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property Disabled() As String
        Get
            Return ResourceManager.GetString("Disabled", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property Disconnect() As String
        Get
            Return ResourceManager.GetString("Disconnect", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property Done() As String
        Get
            Return ResourceManager.GetString("Done", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property Down() As String
        Get
            Return ResourceManager.GetString("Down", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property Edit() As String
        Get
            Return ResourceManager.GetString("Edit", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property Enabled() As String
        Get
            Return ResourceManager.GetString("Enabled", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property Find() As String
        Get
            Return ResourceManager.GetString("Find", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property Flag() As String
        Get
            Return ResourceManager.GetString("Flag", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property fromabove() As String
        Get
            Return ResourceManager.GetString("fromabove", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property frombelow() As String
        Get
            Return ResourceManager.GetString("frombelow", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property fromleft() As String
        Get
            Return ResourceManager.GetString("fromleft", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property fromright() As String
        Get
            Return ResourceManager.GetString("fromright", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property General() As String
        Get
            Return ResourceManager.GetString("General", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property Hide() As String
        Get
            Return ResourceManager.GetString("Hide", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property Import() As String
        Get
            Return ResourceManager.GetString("Import", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property INFORMATION() As String
        Get
            Return ResourceManager.GetString("INFORMATION", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property IPAddress() As String
        Get
            Return ResourceManager.GetString("IPAddress", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property Label() As String
        Get
            Return ResourceManager.GetString("Label", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property Landscape() As String
        Get
            Return ResourceManager.GetString("Landscape", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property Language() As String
        Get
            Return ResourceManager.GetString("Language", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property Lock() As String
        Get
            Return ResourceManager.GetString("Lock", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property Maximum() As String
        Get
            Return ResourceManager.GetString("Maximum", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property Minimum() As String
        Get
            Return ResourceManager.GetString("Minimum", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property N1() As String
        Get
            Return ResourceManager.GetString("N1", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property N2() As String
        Get
            Return ResourceManager.GetString("N2", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property N3() As String
        Get
            Return ResourceManager.GetString("N3", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property N4() As String
        Get
            Return ResourceManager.GetString("N4", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property N5() As String
        Get
            Return ResourceManager.GetString("N5", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property N6() As String
        Get
            Return ResourceManager.GetString("N6", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property N7() As String
        Get
            Return ResourceManager.GetString("N7", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property N8() As String
        Get
            Return ResourceManager.GetString("N8", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property Name() As String
        Get
            Return ResourceManager.GetString("Name", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property No() As String
        Get
            Return ResourceManager.GetString("No", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property Notes() As String
        Get
            Return ResourceManager.GetString("Notes", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property Number() As String
        Get
            Return ResourceManager.GetString("Number", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property OK() As String
        Get
            Return ResourceManager.GetString("OK", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property Open() As String
        Get
            Return ResourceManager.GetString("Open", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property Pages() As String
        Get
            Return ResourceManager.GetString("Pages", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property Password() As String
        Get
            Return ResourceManager.GetString("Password", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property Portrait() As String
        Get
            Return ResourceManager.GetString("Portrait", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property Previous() As String
        Get
            Return ResourceManager.GetString("Previous", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property Relay() As String
        Get
            Return ResourceManager.GetString("Relay", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property Remove() As String
        Get
            Return ResourceManager.GetString("Remove", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property Save() As String
        Get
            Return ResourceManager.GetString("Save", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property Show() As String
        Get
            Return ResourceManager.GetString("Show", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String1() As String
        Get
            Return ResourceManager.GetString("String1", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String10() As String
        Get
            Return ResourceManager.GetString("String10", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String100() As String
        Get
            Return ResourceManager.GetString("String100", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String1000() As String
        Get
            Return ResourceManager.GetString("String1000", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String1001() As String
        Get
            Return ResourceManager.GetString("String1001", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String1002() As String
        Get
            Return ResourceManager.GetString("String1002", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String1003() As String
        Get
            Return ResourceManager.GetString("String1003", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String1004() As String
        Get
            Return ResourceManager.GetString("String1004", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String1005() As String
        Get
            Return ResourceManager.GetString("String1005", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String1006() As String
        Get
            Return ResourceManager.GetString("String1006", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String1007() As String
        Get
            Return ResourceManager.GetString("String1007", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String1007a() As String
        Get
            Return ResourceManager.GetString("String1007a", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String1008() As String
        Get
            Return ResourceManager.GetString("String1008", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String1009() As String
        Get
            Return ResourceManager.GetString("String1009", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String101() As String
        Get
            Return ResourceManager.GetString("String101", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String1010() As String
        Get
            Return ResourceManager.GetString("String1010", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String1011() As String
        Get
            Return ResourceManager.GetString("String1011", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String1011a() As String
        Get
            Return ResourceManager.GetString("String1011a", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String1012() As String
        Get
            Return ResourceManager.GetString("String1012", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String1013() As String
        Get
            Return ResourceManager.GetString("String1013", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String1014() As String
        Get
            Return ResourceManager.GetString("String1014", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String1015() As String
        Get
            Return ResourceManager.GetString("String1015", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String1016() As String
        Get
            Return ResourceManager.GetString("String1016", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String1017() As String
        Get
            Return ResourceManager.GetString("String1017", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String1018() As String
        Get
            Return ResourceManager.GetString("String1018", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String1019() As String
        Get
            Return ResourceManager.GetString("String1019", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String102() As String
        Get
            Return ResourceManager.GetString("String102", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String1020() As String
        Get
            Return ResourceManager.GetString("String1020", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String1021() As String
        Get
            Return ResourceManager.GetString("String1021", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String1022() As String
        Get
            Return ResourceManager.GetString("String1022", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String1023() As String
        Get
            Return ResourceManager.GetString("String1023", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String1024() As String
        Get
            Return ResourceManager.GetString("String1024", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String1025() As String
        Get
            Return ResourceManager.GetString("String1025", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String1026() As String
        Get
            Return ResourceManager.GetString("String1026", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String1027() As String
        Get
            Return ResourceManager.GetString("String1027", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String1028() As String
        Get
            Return ResourceManager.GetString("String1028", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String1029() As String
        Get
            Return ResourceManager.GetString("String1029", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String103() As String
        Get
            Return ResourceManager.GetString("String103", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String1030() As String
        Get
            Return ResourceManager.GetString("String1030", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String1031() As String
        Get
            Return ResourceManager.GetString("String1031", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String1032() As String
        Get
            Return ResourceManager.GetString("String1032", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String1033() As String
        Get
            Return ResourceManager.GetString("String1033", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String1034() As String
        Get
            Return ResourceManager.GetString("String1034", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String1035() As String
        Get
            Return ResourceManager.GetString("String1035", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String1036() As String
        Get
            Return ResourceManager.GetString("String1036", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String1037() As String
        Get
            Return ResourceManager.GetString("String1037", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String1038() As String
        Get
            Return ResourceManager.GetString("String1038", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String1039() As String
        Get
            Return ResourceManager.GetString("String1039", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String104() As String
        Get
            Return ResourceManager.GetString("String104", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String1040() As String
        Get
            Return ResourceManager.GetString("String1040", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String1041() As String
        Get
            Return ResourceManager.GetString("String1041", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String1042() As String
        Get
            Return ResourceManager.GetString("String1042", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String1043() As String
        Get
            Return ResourceManager.GetString("String1043", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String1044() As String
        Get
            Return ResourceManager.GetString("String1044", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String1045() As String
        Get
            Return ResourceManager.GetString("String1045", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String1046() As String
        Get
            Return ResourceManager.GetString("String1046", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String1047() As String
        Get
            Return ResourceManager.GetString("String1047", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String1048() As String
        Get
            Return ResourceManager.GetString("String1048", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String1049() As String
        Get
            Return ResourceManager.GetString("String1049", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String105() As String
        Get
            Return ResourceManager.GetString("String105", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String1050() As String
        Get
            Return ResourceManager.GetString("String1050", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String1051() As String
        Get
            Return ResourceManager.GetString("String1051", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String1052() As String
        Get
            Return ResourceManager.GetString("String1052", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String1053() As String
        Get
            Return ResourceManager.GetString("String1053", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String1054() As String
        Get
            Return ResourceManager.GetString("String1054", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String1055() As String
        Get
            Return ResourceManager.GetString("String1055", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String1056() As String
        Get
            Return ResourceManager.GetString("String1056", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String1057() As String
        Get
            Return ResourceManager.GetString("String1057", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String1058() As String
        Get
            Return ResourceManager.GetString("String1058", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String1059() As String
        Get
            Return ResourceManager.GetString("String1059", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String106() As String
        Get
            Return ResourceManager.GetString("String106", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String1060() As String
        Get
            Return ResourceManager.GetString("String1060", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String1061() As String
        Get
            Return ResourceManager.GetString("String1061", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String1062() As String
        Get
            Return ResourceManager.GetString("String1062", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String1063() As String
        Get
            Return ResourceManager.GetString("String1063", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String1064() As String
        Get
            Return ResourceManager.GetString("String1064", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String1065() As String
        Get
            Return ResourceManager.GetString("String1065", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String1066() As String
        Get
            Return ResourceManager.GetString("String1066", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String1067() As String
        Get
            Return ResourceManager.GetString("String1067", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String1068() As String
        Get
            Return ResourceManager.GetString("String1068", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String1069() As String
        Get
            Return ResourceManager.GetString("String1069", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String107() As String
        Get
            Return ResourceManager.GetString("String107", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String1070() As String
        Get
            Return ResourceManager.GetString("String1070", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String1071() As String
        Get
            Return ResourceManager.GetString("String1071", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String1072() As String
        Get
            Return ResourceManager.GetString("String1072", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String1073() As String
        Get
            Return ResourceManager.GetString("String1073", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String1074() As String
        Get
            Return ResourceManager.GetString("String1074", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String1075() As String
        Get
            Return ResourceManager.GetString("String1075", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String1076() As String
        Get
            Return ResourceManager.GetString("String1076", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String1077() As String
        Get
            Return ResourceManager.GetString("String1077", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String1078() As String
        Get
            Return ResourceManager.GetString("String1078", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String1079() As String
        Get
            Return ResourceManager.GetString("String1079", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String108() As String
        Get
            Return ResourceManager.GetString("String108", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String1080() As String
        Get
            Return ResourceManager.GetString("String1080", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String1081() As String
        Get
            Return ResourceManager.GetString("String1081", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String1082() As String
        Get
            Return ResourceManager.GetString("String1082", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String1083() As String
        Get
            Return ResourceManager.GetString("String1083", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String1084() As String
        Get
            Return ResourceManager.GetString("String1084", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String1085() As String
        Get
            Return ResourceManager.GetString("String1085", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String1086() As String
        Get
            Return ResourceManager.GetString("String1086", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String1087() As String
        Get
            Return ResourceManager.GetString("String1087", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String1088() As String
        Get
            Return ResourceManager.GetString("String1088", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String1089() As String
        Get
            Return ResourceManager.GetString("String1089", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String109() As String
        Get
            Return ResourceManager.GetString("String109", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String1090() As String
        Get
            Return ResourceManager.GetString("String1090", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String1091() As String
        Get
            Return ResourceManager.GetString("String1091", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String1092() As String
        Get
            Return ResourceManager.GetString("String1092", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String1093() As String
        Get
            Return ResourceManager.GetString("String1093", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String1094() As String
        Get
            Return ResourceManager.GetString("String1094", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String1095() As String
        Get
            Return ResourceManager.GetString("String1095", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String1096() As String
        Get
            Return ResourceManager.GetString("String1096", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String1097() As String
        Get
            Return ResourceManager.GetString("String1097", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String1098() As String
        Get
            Return ResourceManager.GetString("String1098", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String1099() As String
        Get
            Return ResourceManager.GetString("String1099", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String11() As String
        Get
            Return ResourceManager.GetString("String11", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String110() As String
        Get
            Return ResourceManager.GetString("String110", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String1100() As String
        Get
            Return ResourceManager.GetString("String1100", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String1101() As String
        Get
            Return ResourceManager.GetString("String1101", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String1102() As String
        Get
            Return ResourceManager.GetString("String1102", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String1103() As String
        Get
            Return ResourceManager.GetString("String1103", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String1104() As String
        Get
            Return ResourceManager.GetString("String1104", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String1105() As String
        Get
            Return ResourceManager.GetString("String1105", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String1106() As String
        Get
            Return ResourceManager.GetString("String1106", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String1107() As String
        Get
            Return ResourceManager.GetString("String1107", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String1108() As String
        Get
            Return ResourceManager.GetString("String1108", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String1109() As String
        Get
            Return ResourceManager.GetString("String1109", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String111() As String
        Get
            Return ResourceManager.GetString("String111", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String1110() As String
        Get
            Return ResourceManager.GetString("String1110", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String1111() As String
        Get
            Return ResourceManager.GetString("String1111", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String1112() As String
        Get
            Return ResourceManager.GetString("String1112", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String1113() As String
        Get
            Return ResourceManager.GetString("String1113", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String1114() As String
        Get
            Return ResourceManager.GetString("String1114", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String1115() As String
        Get
            Return ResourceManager.GetString("String1115", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String1116() As String
        Get
            Return ResourceManager.GetString("String1116", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String1117() As String
        Get
            Return ResourceManager.GetString("String1117", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String1118() As String
        Get
            Return ResourceManager.GetString("String1118", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String1119() As String
        Get
            Return ResourceManager.GetString("String1119", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String112() As String
        Get
            Return ResourceManager.GetString("String112", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String1120() As String
        Get
            Return ResourceManager.GetString("String1120", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String1121() As String
        Get
            Return ResourceManager.GetString("String1121", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String1122() As String
        Get
            Return ResourceManager.GetString("String1122", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String1123() As String
        Get
            Return ResourceManager.GetString("String1123", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String1124() As String
        Get
            Return ResourceManager.GetString("String1124", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String1125() As String
        Get
            Return ResourceManager.GetString("String1125", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String1126() As String
        Get
            Return ResourceManager.GetString("String1126", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String1127() As String
        Get
            Return ResourceManager.GetString("String1127", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String1128() As String
        Get
            Return ResourceManager.GetString("String1128", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String1129() As String
        Get
            Return ResourceManager.GetString("String1129", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String113() As String
        Get
            Return ResourceManager.GetString("String113", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String1130() As String
        Get
            Return ResourceManager.GetString("String1130", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String1131() As String
        Get
            Return ResourceManager.GetString("String1131", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String1132() As String
        Get
            Return ResourceManager.GetString("String1132", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String1133() As String
        Get
            Return ResourceManager.GetString("String1133", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String1134() As String
        Get
            Return ResourceManager.GetString("String1134", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String1135() As String
        Get
            Return ResourceManager.GetString("String1135", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String1136() As String
        Get
            Return ResourceManager.GetString("String1136", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String1137() As String
        Get
            Return ResourceManager.GetString("String1137", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String1138() As String
        Get
            Return ResourceManager.GetString("String1138", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String1139() As String
        Get
            Return ResourceManager.GetString("String1139", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String114() As String
        Get
            Return ResourceManager.GetString("String114", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String1140() As String
        Get
            Return ResourceManager.GetString("String1140", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String1141() As String
        Get
            Return ResourceManager.GetString("String1141", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String1142() As String
        Get
            Return ResourceManager.GetString("String1142", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String1143() As String
        Get
            Return ResourceManager.GetString("String1143", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String1144() As String
        Get
            Return ResourceManager.GetString("String1144", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String1145() As String
        Get
            Return ResourceManager.GetString("String1145", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String1146() As String
        Get
            Return ResourceManager.GetString("String1146", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String1147() As String
        Get
            Return ResourceManager.GetString("String1147", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String1148() As String
        Get
            Return ResourceManager.GetString("String1148", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String1149() As String
        Get
            Return ResourceManager.GetString("String1149", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String115() As String
        Get
            Return ResourceManager.GetString("String115", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String1150() As String
        Get
            Return ResourceManager.GetString("String1150", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String1151() As String
        Get
            Return ResourceManager.GetString("String1151", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String1152() As String
        Get
            Return ResourceManager.GetString("String1152", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String1153() As String
        Get
            Return ResourceManager.GetString("String1153", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String1154() As String
        Get
            Return ResourceManager.GetString("String1154", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String1155() As String
        Get
            Return ResourceManager.GetString("String1155", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String1156() As String
        Get
            Return ResourceManager.GetString("String1156", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String1157() As String
        Get
            Return ResourceManager.GetString("String1157", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String1158() As String
        Get
            Return ResourceManager.GetString("String1158", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String1159() As String
        Get
            Return ResourceManager.GetString("String1159", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String116() As String
        Get
            Return ResourceManager.GetString("String116", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String1160() As String
        Get
            Return ResourceManager.GetString("String1160", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String1161() As String
        Get
            Return ResourceManager.GetString("String1161", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String1162() As String
        Get
            Return ResourceManager.GetString("String1162", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String1163() As String
        Get
            Return ResourceManager.GetString("String1163", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String1164() As String
        Get
            Return ResourceManager.GetString("String1164", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String1165() As String
        Get
            Return ResourceManager.GetString("String1165", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String1166() As String
        Get
            Return ResourceManager.GetString("String1166", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String1167() As String
        Get
            Return ResourceManager.GetString("String1167", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String1168() As String
        Get
            Return ResourceManager.GetString("String1168", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String1169() As String
        Get
            Return ResourceManager.GetString("String1169", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String117() As String
        Get
            Return ResourceManager.GetString("String117", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String1170() As String
        Get
            Return ResourceManager.GetString("String1170", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String1171() As String
        Get
            Return ResourceManager.GetString("String1171", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String1172() As String
        Get
            Return ResourceManager.GetString("String1172", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String1173() As String
        Get
            Return ResourceManager.GetString("String1173", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String1174() As String
        Get
            Return ResourceManager.GetString("String1174", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String1175() As String
        Get
            Return ResourceManager.GetString("String1175", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String1176() As String
        Get
            Return ResourceManager.GetString("String1176", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String1177() As String
        Get
            Return ResourceManager.GetString("String1177", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String1178() As String
        Get
            Return ResourceManager.GetString("String1178", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String1179() As String
        Get
            Return ResourceManager.GetString("String1179", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String118() As String
        Get
            Return ResourceManager.GetString("String118", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String119() As String
        Get
            Return ResourceManager.GetString("String119", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String12() As String
        Get
            Return ResourceManager.GetString("String12", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String120() As String
        Get
            Return ResourceManager.GetString("String120", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String121() As String
        Get
            Return ResourceManager.GetString("String121", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String122() As String
        Get
            Return ResourceManager.GetString("String122", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String123() As String
        Get
            Return ResourceManager.GetString("String123", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String124() As String
        Get
            Return ResourceManager.GetString("String124", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String125() As String
        Get
            Return ResourceManager.GetString("String125", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String126() As String
        Get
            Return ResourceManager.GetString("String126", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String127() As String
        Get
            Return ResourceManager.GetString("String127", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String128() As String
        Get
            Return ResourceManager.GetString("String128", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String129() As String
        Get
            Return ResourceManager.GetString("String129", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String13() As String
        Get
            Return ResourceManager.GetString("String13", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String130() As String
        Get
            Return ResourceManager.GetString("String130", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String131() As String
        Get
            Return ResourceManager.GetString("String131", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String132() As String
        Get
            Return ResourceManager.GetString("String132", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String133() As String
        Get
            Return ResourceManager.GetString("String133", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String134() As String
        Get
            Return ResourceManager.GetString("String134", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String135() As String
        Get
            Return ResourceManager.GetString("String135", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String136() As String
        Get
            Return ResourceManager.GetString("String136", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String137() As String
        Get
            Return ResourceManager.GetString("String137", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String138() As String
        Get
            Return ResourceManager.GetString("String138", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String139() As String
        Get
            Return ResourceManager.GetString("String139", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String14() As String
        Get
            Return ResourceManager.GetString("String14", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String140() As String
        Get
            Return ResourceManager.GetString("String140", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String141() As String
        Get
            Return ResourceManager.GetString("String141", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String142() As String
        Get
            Return ResourceManager.GetString("String142", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String143() As String
        Get
            Return ResourceManager.GetString("String143", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String144() As String
        Get
            Return ResourceManager.GetString("String144", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String145() As String
        Get
            Return ResourceManager.GetString("String145", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String146() As String
        Get
            Return ResourceManager.GetString("String146", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String147() As String
        Get
            Return ResourceManager.GetString("String147", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String148() As String
        Get
            Return ResourceManager.GetString("String148", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String149() As String
        Get
            Return ResourceManager.GetString("String149", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String15() As String
        Get
            Return ResourceManager.GetString("String15", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String150() As String
        Get
            Return ResourceManager.GetString("String150", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String151() As String
        Get
            Return ResourceManager.GetString("String151", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String152() As String
        Get
            Return ResourceManager.GetString("String152", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String153() As String
        Get
            Return ResourceManager.GetString("String153", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String154() As String
        Get
            Return ResourceManager.GetString("String154", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String155() As String
        Get
            Return ResourceManager.GetString("String155", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String156() As String
        Get
            Return ResourceManager.GetString("String156", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String157() As String
        Get
            Return ResourceManager.GetString("String157", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String158() As String
        Get
            Return ResourceManager.GetString("String158", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String159() As String
        Get
            Return ResourceManager.GetString("String159", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String16() As String
        Get
            Return ResourceManager.GetString("String16", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String160() As String
        Get
            Return ResourceManager.GetString("String160", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String161() As String
        Get
            Return ResourceManager.GetString("String161", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String162() As String
        Get
            Return ResourceManager.GetString("String162", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String163() As String
        Get
            Return ResourceManager.GetString("String163", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String164() As String
        Get
            Return ResourceManager.GetString("String164", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String165() As String
        Get
            Return ResourceManager.GetString("String165", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String166() As String
        Get
            Return ResourceManager.GetString("String166", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String167() As String
        Get
            Return ResourceManager.GetString("String167", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String168() As String
        Get
            Return ResourceManager.GetString("String168", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String169() As String
        Get
            Return ResourceManager.GetString("String169", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String17() As String
        Get
            Return ResourceManager.GetString("String17", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String170() As String
        Get
            Return ResourceManager.GetString("String170", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String171() As String
        Get
            Return ResourceManager.GetString("String171", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String172() As String
        Get
            Return ResourceManager.GetString("String172", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String173() As String
        Get
            Return ResourceManager.GetString("String173", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String174() As String
        Get
            Return ResourceManager.GetString("String174", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String175() As String
        Get
            Return ResourceManager.GetString("String175", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String176() As String
        Get
            Return ResourceManager.GetString("String176", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String177() As String
        Get
            Return ResourceManager.GetString("String177", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String178() As String
        Get
            Return ResourceManager.GetString("String178", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String179() As String
        Get
            Return ResourceManager.GetString("String179", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String18() As String
        Get
            Return ResourceManager.GetString("String18", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String180() As String
        Get
            Return ResourceManager.GetString("String180", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String181() As String
        Get
            Return ResourceManager.GetString("String181", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String182() As String
        Get
            Return ResourceManager.GetString("String182", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String183() As String
        Get
            Return ResourceManager.GetString("String183", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String184() As String
        Get
            Return ResourceManager.GetString("String184", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String185() As String
        Get
            Return ResourceManager.GetString("String185", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String186() As String
        Get
            Return ResourceManager.GetString("String186", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String187() As String
        Get
            Return ResourceManager.GetString("String187", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String188() As String
        Get
            Return ResourceManager.GetString("String188", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String189() As String
        Get
            Return ResourceManager.GetString("String189", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String19() As String
        Get
            Return ResourceManager.GetString("String19", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String190() As String
        Get
            Return ResourceManager.GetString("String190", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String191() As String
        Get
            Return ResourceManager.GetString("String191", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String192() As String
        Get
            Return ResourceManager.GetString("String192", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String193() As String
        Get
            Return ResourceManager.GetString("String193", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String194() As String
        Get
            Return ResourceManager.GetString("String194", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String195() As String
        Get
            Return ResourceManager.GetString("String195", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String196() As String
        Get
            Return ResourceManager.GetString("String196", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String197() As String
        Get
            Return ResourceManager.GetString("String197", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String198() As String
        Get
            Return ResourceManager.GetString("String198", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String199() As String
        Get
            Return ResourceManager.GetString("String199", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String2() As String
        Get
            Return ResourceManager.GetString("String2", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String20() As String
        Get
            Return ResourceManager.GetString("String20", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String200() As String
        Get
            Return ResourceManager.GetString("String200", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String201() As String
        Get
            Return ResourceManager.GetString("String201", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String202() As String
        Get
            Return ResourceManager.GetString("String202", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String203() As String
        Get
            Return ResourceManager.GetString("String203", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String204() As String
        Get
            Return ResourceManager.GetString("String204", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String205() As String
        Get
            Return ResourceManager.GetString("String205", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String206() As String
        Get
            Return ResourceManager.GetString("String206", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String207() As String
        Get
            Return ResourceManager.GetString("String207", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String208() As String
        Get
            Return ResourceManager.GetString("String208", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String209() As String
        Get
            Return ResourceManager.GetString("String209", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String21() As String
        Get
            Return ResourceManager.GetString("String21", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String210() As String
        Get
            Return ResourceManager.GetString("String210", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String211() As String
        Get
            Return ResourceManager.GetString("String211", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String212() As String
        Get
            Return ResourceManager.GetString("String212", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String213() As String
        Get
            Return ResourceManager.GetString("String213", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String214() As String
        Get
            Return ResourceManager.GetString("String214", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String215() As String
        Get
            Return ResourceManager.GetString("String215", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String216() As String
        Get
            Return ResourceManager.GetString("String216", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String217() As String
        Get
            Return ResourceManager.GetString("String217", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String218() As String
        Get
            Return ResourceManager.GetString("String218", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String219() As String
        Get
            Return ResourceManager.GetString("String219", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String22() As String
        Get
            Return ResourceManager.GetString("String22", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String220() As String
        Get
            Return ResourceManager.GetString("String220", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String221() As String
        Get
            Return ResourceManager.GetString("String221", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String222() As String
        Get
            Return ResourceManager.GetString("String222", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String223() As String
        Get
            Return ResourceManager.GetString("String223", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String224() As String
        Get
            Return ResourceManager.GetString("String224", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String225() As String
        Get
            Return ResourceManager.GetString("String225", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String226() As String
        Get
            Return ResourceManager.GetString("String226", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String227() As String
        Get
            Return ResourceManager.GetString("String227", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String228() As String
        Get
            Return ResourceManager.GetString("String228", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String229() As String
        Get
            Return ResourceManager.GetString("String229", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String23() As String
        Get
            Return ResourceManager.GetString("String23", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String230() As String
        Get
            Return ResourceManager.GetString("String230", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String231() As String
        Get
            Return ResourceManager.GetString("String231", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String232() As String
        Get
            Return ResourceManager.GetString("String232", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String233() As String
        Get
            Return ResourceManager.GetString("String233", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String234() As String
        Get
            Return ResourceManager.GetString("String234", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String235() As String
        Get
            Return ResourceManager.GetString("String235", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String236() As String
        Get
            Return ResourceManager.GetString("String236", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String237() As String
        Get
            Return ResourceManager.GetString("String237", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String238() As String
        Get
            Return ResourceManager.GetString("String238", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String239() As String
        Get
            Return ResourceManager.GetString("String239", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String24() As String
        Get
            Return ResourceManager.GetString("String24", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String240() As String
        Get
            Return ResourceManager.GetString("String240", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String241() As String
        Get
            Return ResourceManager.GetString("String241", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String242() As String
        Get
            Return ResourceManager.GetString("String242", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String243() As String
        Get
            Return ResourceManager.GetString("String243", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String244() As String
        Get
            Return ResourceManager.GetString("String244", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String245() As String
        Get
            Return ResourceManager.GetString("String245", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String246() As String
        Get
            Return ResourceManager.GetString("String246", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String247() As String
        Get
            Return ResourceManager.GetString("String247", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String248() As String
        Get
            Return ResourceManager.GetString("String248", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String249() As String
        Get
            Return ResourceManager.GetString("String249", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String25() As String
        Get
            Return ResourceManager.GetString("String25", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String250() As String
        Get
            Return ResourceManager.GetString("String250", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String251() As String
        Get
            Return ResourceManager.GetString("String251", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String252() As String
        Get
            Return ResourceManager.GetString("String252", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String253() As String
        Get
            Return ResourceManager.GetString("String253", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String254() As String
        Get
            Return ResourceManager.GetString("String254", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String255() As String
        Get
            Return ResourceManager.GetString("String255", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String256() As String
        Get
            Return ResourceManager.GetString("String256", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String257() As String
        Get
            Return ResourceManager.GetString("String257", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String258() As String
        Get
            Return ResourceManager.GetString("String258", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String259() As String
        Get
            Return ResourceManager.GetString("String259", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String26() As String
        Get
            Return ResourceManager.GetString("String26", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String260() As String
        Get
            Return ResourceManager.GetString("String260", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String261() As String
        Get
            Return ResourceManager.GetString("String261", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String262() As String
        Get
            Return ResourceManager.GetString("String262", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String263() As String
        Get
            Return ResourceManager.GetString("String263", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String264() As String
        Get
            Return ResourceManager.GetString("String264", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String265() As String
        Get
            Return ResourceManager.GetString("String265", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String266() As String
        Get
            Return ResourceManager.GetString("String266", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String267() As String
        Get
            Return ResourceManager.GetString("String267", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String268() As String
        Get
            Return ResourceManager.GetString("String268", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String269() As String
        Get
            Return ResourceManager.GetString("String269", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String27() As String
        Get
            Return ResourceManager.GetString("String27", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String270() As String
        Get
            Return ResourceManager.GetString("String270", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String271() As String
        Get
            Return ResourceManager.GetString("String271", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String272() As String
        Get
            Return ResourceManager.GetString("String272", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String273() As String
        Get
            Return ResourceManager.GetString("String273", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String274() As String
        Get
            Return ResourceManager.GetString("String274", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String275() As String
        Get
            Return ResourceManager.GetString("String275", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String276() As String
        Get
            Return ResourceManager.GetString("String276", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String277() As String
        Get
            Return ResourceManager.GetString("String277", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String278() As String
        Get
            Return ResourceManager.GetString("String278", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String279() As String
        Get
            Return ResourceManager.GetString("String279", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String28() As String
        Get
            Return ResourceManager.GetString("String28", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String280() As String
        Get
            Return ResourceManager.GetString("String280", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String281() As String
        Get
            Return ResourceManager.GetString("String281", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String282() As String
        Get
            Return ResourceManager.GetString("String282", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String283() As String
        Get
            Return ResourceManager.GetString("String283", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String284() As String
        Get
            Return ResourceManager.GetString("String284", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String285() As String
        Get
            Return ResourceManager.GetString("String285", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String286() As String
        Get
            Return ResourceManager.GetString("String286", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String287() As String
        Get
            Return ResourceManager.GetString("String287", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String288() As String
        Get
            Return ResourceManager.GetString("String288", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String289() As String
        Get
            Return ResourceManager.GetString("String289", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String29() As String
        Get
            Return ResourceManager.GetString("String29", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String290() As String
        Get
            Return ResourceManager.GetString("String290", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String291() As String
        Get
            Return ResourceManager.GetString("String291", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String292() As String
        Get
            Return ResourceManager.GetString("String292", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String293() As String
        Get
            Return ResourceManager.GetString("String293", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String294() As String
        Get
            Return ResourceManager.GetString("String294", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String295() As String
        Get
            Return ResourceManager.GetString("String295", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String296() As String
        Get
            Return ResourceManager.GetString("String296", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String297() As String
        Get
            Return ResourceManager.GetString("String297", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String298() As String
        Get
            Return ResourceManager.GetString("String298", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String299() As String
        Get
            Return ResourceManager.GetString("String299", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String3() As String
        Get
            Return ResourceManager.GetString("String3", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String30() As String
        Get
            Return ResourceManager.GetString("String30", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String300() As String
        Get
            Return ResourceManager.GetString("String300", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String301() As String
        Get
            Return ResourceManager.GetString("String301", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String302() As String
        Get
            Return ResourceManager.GetString("String302", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String303() As String
        Get
            Return ResourceManager.GetString("String303", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String304() As String
        Get
            Return ResourceManager.GetString("String304", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String305() As String
        Get
            Return ResourceManager.GetString("String305", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String306() As String
        Get
            Return ResourceManager.GetString("String306", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String307() As String
        Get
            Return ResourceManager.GetString("String307", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String308() As String
        Get
            Return ResourceManager.GetString("String308", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String309() As String
        Get
            Return ResourceManager.GetString("String309", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String31() As String
        Get
            Return ResourceManager.GetString("String31", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String310() As String
        Get
            Return ResourceManager.GetString("String310", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String311() As String
        Get
            Return ResourceManager.GetString("String311", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String312() As String
        Get
            Return ResourceManager.GetString("String312", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String313() As String
        Get
            Return ResourceManager.GetString("String313", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String314() As String
        Get
            Return ResourceManager.GetString("String314", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String315() As String
        Get
            Return ResourceManager.GetString("String315", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String316() As String
        Get
            Return ResourceManager.GetString("String316", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String317() As String
        Get
            Return ResourceManager.GetString("String317", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String318() As String
        Get
            Return ResourceManager.GetString("String318", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String319() As String
        Get
            Return ResourceManager.GetString("String319", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String32() As String
        Get
            Return ResourceManager.GetString("String32", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String320() As String
        Get
            Return ResourceManager.GetString("String320", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String321() As String
        Get
            Return ResourceManager.GetString("String321", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String322() As String
        Get
            Return ResourceManager.GetString("String322", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String323() As String
        Get
            Return ResourceManager.GetString("String323", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String324() As String
        Get
            Return ResourceManager.GetString("String324", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String325() As String
        Get
            Return ResourceManager.GetString("String325", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String326() As String
        Get
            Return ResourceManager.GetString("String326", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String327() As String
        Get
            Return ResourceManager.GetString("String327", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String328() As String
        Get
            Return ResourceManager.GetString("String328", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String329() As String
        Get
            Return ResourceManager.GetString("String329", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String33() As String
        Get
            Return ResourceManager.GetString("String33", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String330() As String
        Get
            Return ResourceManager.GetString("String330", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String331() As String
        Get
            Return ResourceManager.GetString("String331", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String332() As String
        Get
            Return ResourceManager.GetString("String332", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String333() As String
        Get
            Return ResourceManager.GetString("String333", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String334() As String
        Get
            Return ResourceManager.GetString("String334", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String335() As String
        Get
            Return ResourceManager.GetString("String335", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String336() As String
        Get
            Return ResourceManager.GetString("String336", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String337() As String
        Get
            Return ResourceManager.GetString("String337", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String338() As String
        Get
            Return ResourceManager.GetString("String338", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String339() As String
        Get
            Return ResourceManager.GetString("String339", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String34() As String
        Get
            Return ResourceManager.GetString("String34", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String340() As String
        Get
            Return ResourceManager.GetString("String340", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String341() As String
        Get
            Return ResourceManager.GetString("String341", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String342() As String
        Get
            Return ResourceManager.GetString("String342", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String343() As String
        Get
            Return ResourceManager.GetString("String343", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String344() As String
        Get
            Return ResourceManager.GetString("String344", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String345() As String
        Get
            Return ResourceManager.GetString("String345", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String346() As String
        Get
            Return ResourceManager.GetString("String346", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String347() As String
        Get
            Return ResourceManager.GetString("String347", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String348() As String
        Get
            Return ResourceManager.GetString("String348", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String349() As String
        Get
            Return ResourceManager.GetString("String349", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String35() As String
        Get
            Return ResourceManager.GetString("String35", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String350() As String
        Get
            Return ResourceManager.GetString("String350", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String351() As String
        Get
            Return ResourceManager.GetString("String351", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String352() As String
        Get
            Return ResourceManager.GetString("String352", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String353() As String
        Get
            Return ResourceManager.GetString("String353", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String354() As String
        Get
            Return ResourceManager.GetString("String354", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String355() As String
        Get
            Return ResourceManager.GetString("String355", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String356() As String
        Get
            Return ResourceManager.GetString("String356", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String357() As String
        Get
            Return ResourceManager.GetString("String357", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String358() As String
        Get
            Return ResourceManager.GetString("String358", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String359() As String
        Get
            Return ResourceManager.GetString("String359", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String36() As String
        Get
            Return ResourceManager.GetString("String36", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String360() As String
        Get
            Return ResourceManager.GetString("String360", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String361() As String
        Get
            Return ResourceManager.GetString("String361", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String362() As String
        Get
            Return ResourceManager.GetString("String362", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String363() As String
        Get
            Return ResourceManager.GetString("String363", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String364() As String
        Get
            Return ResourceManager.GetString("String364", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String365() As String
        Get
            Return ResourceManager.GetString("String365", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String366() As String
        Get
            Return ResourceManager.GetString("String366", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String367() As String
        Get
            Return ResourceManager.GetString("String367", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String368() As String
        Get
            Return ResourceManager.GetString("String368", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String369() As String
        Get
            Return ResourceManager.GetString("String369", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String37() As String
        Get
            Return ResourceManager.GetString("String37", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String370() As String
        Get
            Return ResourceManager.GetString("String370", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String371() As String
        Get
            Return ResourceManager.GetString("String371", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String372() As String
        Get
            Return ResourceManager.GetString("String372", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String373() As String
        Get
            Return ResourceManager.GetString("String373", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String374() As String
        Get
            Return ResourceManager.GetString("String374", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String375() As String
        Get
            Return ResourceManager.GetString("String375", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String376() As String
        Get
            Return ResourceManager.GetString("String376", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String377() As String
        Get
            Return ResourceManager.GetString("String377", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String378() As String
        Get
            Return ResourceManager.GetString("String378", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String379() As String
        Get
            Return ResourceManager.GetString("String379", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String38() As String
        Get
            Return ResourceManager.GetString("String38", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String380() As String
        Get
            Return ResourceManager.GetString("String380", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String381() As String
        Get
            Return ResourceManager.GetString("String381", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String382() As String
        Get
            Return ResourceManager.GetString("String382", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String383() As String
        Get
            Return ResourceManager.GetString("String383", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String384() As String
        Get
            Return ResourceManager.GetString("String384", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String385() As String
        Get
            Return ResourceManager.GetString("String385", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String386() As String
        Get
            Return ResourceManager.GetString("String386", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String387() As String
        Get
            Return ResourceManager.GetString("String387", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String388() As String
        Get
            Return ResourceManager.GetString("String388", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String389() As String
        Get
            Return ResourceManager.GetString("String389", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String39() As String
        Get
            Return ResourceManager.GetString("String39", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String390() As String
        Get
            Return ResourceManager.GetString("String390", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String391() As String
        Get
            Return ResourceManager.GetString("String391", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String392() As String
        Get
            Return ResourceManager.GetString("String392", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String393() As String
        Get
            Return ResourceManager.GetString("String393", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String394() As String
        Get
            Return ResourceManager.GetString("String394", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String395() As String
        Get
            Return ResourceManager.GetString("String395", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String396() As String
        Get
            Return ResourceManager.GetString("String396", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String397() As String
        Get
            Return ResourceManager.GetString("String397", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String398() As String
        Get
            Return ResourceManager.GetString("String398", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String399() As String
        Get
            Return ResourceManager.GetString("String399", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String4() As String
        Get
            Return ResourceManager.GetString("String4", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String40() As String
        Get
            Return ResourceManager.GetString("String40", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String400() As String
        Get
            Return ResourceManager.GetString("String400", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String401() As String
        Get
            Return ResourceManager.GetString("String401", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String402() As String
        Get
            Return ResourceManager.GetString("String402", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String403() As String
        Get
            Return ResourceManager.GetString("String403", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String404() As String
        Get
            Return ResourceManager.GetString("String404", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String405() As String
        Get
            Return ResourceManager.GetString("String405", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String406() As String
        Get
            Return ResourceManager.GetString("String406", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String407() As String
        Get
            Return ResourceManager.GetString("String407", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String408() As String
        Get
            Return ResourceManager.GetString("String408", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String409() As String
        Get
            Return ResourceManager.GetString("String409", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String41() As String
        Get
            Return ResourceManager.GetString("String41", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String410() As String
        Get
            Return ResourceManager.GetString("String410", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String411() As String
        Get
            Return ResourceManager.GetString("String411", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String412() As String
        Get
            Return ResourceManager.GetString("String412", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String413() As String
        Get
            Return ResourceManager.GetString("String413", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String414() As String
        Get
            Return ResourceManager.GetString("String414", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String415() As String
        Get
            Return ResourceManager.GetString("String415", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String416() As String
        Get
            Return ResourceManager.GetString("String416", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String417() As String
        Get
            Return ResourceManager.GetString("String417", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String418() As String
        Get
            Return ResourceManager.GetString("String418", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String419() As String
        Get
            Return ResourceManager.GetString("String419", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String42() As String
        Get
            Return ResourceManager.GetString("String42", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String420() As String
        Get
            Return ResourceManager.GetString("String420", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String421() As String
        Get
            Return ResourceManager.GetString("String421", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String422() As String
        Get
            Return ResourceManager.GetString("String422", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String423() As String
        Get
            Return ResourceManager.GetString("String423", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String424() As String
        Get
            Return ResourceManager.GetString("String424", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String425() As String
        Get
            Return ResourceManager.GetString("String425", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String426() As String
        Get
            Return ResourceManager.GetString("String426", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String427() As String
        Get
            Return ResourceManager.GetString("String427", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String428() As String
        Get
            Return ResourceManager.GetString("String428", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String429() As String
        Get
            Return ResourceManager.GetString("String429", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String43() As String
        Get
            Return ResourceManager.GetString("String43", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String430() As String
        Get
            Return ResourceManager.GetString("String430", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String431() As String
        Get
            Return ResourceManager.GetString("String431", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String432() As String
        Get
            Return ResourceManager.GetString("String432", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String433() As String
        Get
            Return ResourceManager.GetString("String433", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String434() As String
        Get
            Return ResourceManager.GetString("String434", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String435() As String
        Get
            Return ResourceManager.GetString("String435", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String436() As String
        Get
            Return ResourceManager.GetString("String436", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String437() As String
        Get
            Return ResourceManager.GetString("String437", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String438() As String
        Get
            Return ResourceManager.GetString("String438", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String439() As String
        Get
            Return ResourceManager.GetString("String439", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String44() As String
        Get
            Return ResourceManager.GetString("String44", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String440() As String
        Get
            Return ResourceManager.GetString("String440", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String441() As String
        Get
            Return ResourceManager.GetString("String441", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String442() As String
        Get
            Return ResourceManager.GetString("String442", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String443() As String
        Get
            Return ResourceManager.GetString("String443", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String444() As String
        Get
            Return ResourceManager.GetString("String444", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String445() As String
        Get
            Return ResourceManager.GetString("String445", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String446() As String
        Get
            Return ResourceManager.GetString("String446", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String447() As String
        Get
            Return ResourceManager.GetString("String447", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String448() As String
        Get
            Return ResourceManager.GetString("String448", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String449() As String
        Get
            Return ResourceManager.GetString("String449", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String45() As String
        Get
            Return ResourceManager.GetString("String45", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String450() As String
        Get
            Return ResourceManager.GetString("String450", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String451() As String
        Get
            Return ResourceManager.GetString("String451", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String452() As String
        Get
            Return ResourceManager.GetString("String452", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String453() As String
        Get
            Return ResourceManager.GetString("String453", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String454() As String
        Get
            Return ResourceManager.GetString("String454", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String455() As String
        Get
            Return ResourceManager.GetString("String455", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String456() As String
        Get
            Return ResourceManager.GetString("String456", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String457() As String
        Get
            Return ResourceManager.GetString("String457", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String458() As String
        Get
            Return ResourceManager.GetString("String458", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String459() As String
        Get
            Return ResourceManager.GetString("String459", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String46() As String
        Get
            Return ResourceManager.GetString("String46", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String460() As String
        Get
            Return ResourceManager.GetString("String460", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String461() As String
        Get
            Return ResourceManager.GetString("String461", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String462() As String
        Get
            Return ResourceManager.GetString("String462", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String463() As String
        Get
            Return ResourceManager.GetString("String463", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String464() As String
        Get
            Return ResourceManager.GetString("String464", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String465() As String
        Get
            Return ResourceManager.GetString("String465", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String466() As String
        Get
            Return ResourceManager.GetString("String466", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String467() As String
        Get
            Return ResourceManager.GetString("String467", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String468() As String
        Get
            Return ResourceManager.GetString("String468", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String469() As String
        Get
            Return ResourceManager.GetString("String469", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String47() As String
        Get
            Return ResourceManager.GetString("String47", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String470() As String
        Get
            Return ResourceManager.GetString("String470", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String471() As String
        Get
            Return ResourceManager.GetString("String471", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String472() As String
        Get
            Return ResourceManager.GetString("String472", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String473() As String
        Get
            Return ResourceManager.GetString("String473", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String474() As String
        Get
            Return ResourceManager.GetString("String474", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String475() As String
        Get
            Return ResourceManager.GetString("String475", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String476() As String
        Get
            Return ResourceManager.GetString("String476", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String477() As String
        Get
            Return ResourceManager.GetString("String477", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String478() As String
        Get
            Return ResourceManager.GetString("String478", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String479() As String
        Get
            Return ResourceManager.GetString("String479", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String48() As String
        Get
            Return ResourceManager.GetString("String48", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String480() As String
        Get
            Return ResourceManager.GetString("String480", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String481() As String
        Get
            Return ResourceManager.GetString("String481", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String482() As String
        Get
            Return ResourceManager.GetString("String482", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String483() As String
        Get
            Return ResourceManager.GetString("String483", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String484() As String
        Get
            Return ResourceManager.GetString("String484", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String485() As String
        Get
            Return ResourceManager.GetString("String485", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String486() As String
        Get
            Return ResourceManager.GetString("String486", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String487() As String
        Get
            Return ResourceManager.GetString("String487", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String488() As String
        Get
            Return ResourceManager.GetString("String488", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String489() As String
        Get
            Return ResourceManager.GetString("String489", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String49() As String
        Get
            Return ResourceManager.GetString("String49", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String490() As String
        Get
            Return ResourceManager.GetString("String490", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String491() As String
        Get
            Return ResourceManager.GetString("String491", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String492() As String
        Get
            Return ResourceManager.GetString("String492", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String493() As String
        Get
            Return ResourceManager.GetString("String493", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String494() As String
        Get
            Return ResourceManager.GetString("String494", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String495() As String
        Get
            Return ResourceManager.GetString("String495", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String496() As String
        Get
            Return ResourceManager.GetString("String496", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String497() As String
        Get
            Return ResourceManager.GetString("String497", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String498() As String
        Get
            Return ResourceManager.GetString("String498", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String499() As String
        Get
            Return ResourceManager.GetString("String499", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String5() As String
        Get
            Return ResourceManager.GetString("String5", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String50() As String
        Get
            Return ResourceManager.GetString("String50", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String500() As String
        Get
            Return ResourceManager.GetString("String500", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String501() As String
        Get
            Return ResourceManager.GetString("String501", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String502() As String
        Get
            Return ResourceManager.GetString("String502", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String503() As String
        Get
            Return ResourceManager.GetString("String503", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String504() As String
        Get
            Return ResourceManager.GetString("String504", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String505() As String
        Get
            Return ResourceManager.GetString("String505", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String506() As String
        Get
            Return ResourceManager.GetString("String506", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String507() As String
        Get
            Return ResourceManager.GetString("String507", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String508() As String
        Get
            Return ResourceManager.GetString("String508", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String509() As String
        Get
            Return ResourceManager.GetString("String509", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String51() As String
        Get
            Return ResourceManager.GetString("String51", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String510() As String
        Get
            Return ResourceManager.GetString("String510", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String511() As String
        Get
            Return ResourceManager.GetString("String511", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String512() As String
        Get
            Return ResourceManager.GetString("String512", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String513() As String
        Get
            Return ResourceManager.GetString("String513", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String514() As String
        Get
            Return ResourceManager.GetString("String514", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String515() As String
        Get
            Return ResourceManager.GetString("String515", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String516() As String
        Get
            Return ResourceManager.GetString("String516", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String517() As String
        Get
            Return ResourceManager.GetString("String517", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String518() As String
        Get
            Return ResourceManager.GetString("String518", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String519() As String
        Get
            Return ResourceManager.GetString("String519", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String52() As String
        Get
            Return ResourceManager.GetString("String52", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String520() As String
        Get
            Return ResourceManager.GetString("String520", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String521() As String
        Get
            Return ResourceManager.GetString("String521", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String522() As String
        Get
            Return ResourceManager.GetString("String522", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String523() As String
        Get
            Return ResourceManager.GetString("String523", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String524() As String
        Get
            Return ResourceManager.GetString("String524", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String525() As String
        Get
            Return ResourceManager.GetString("String525", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String526() As String
        Get
            Return ResourceManager.GetString("String526", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String527() As String
        Get
            Return ResourceManager.GetString("String527", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String528() As String
        Get
            Return ResourceManager.GetString("String528", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String529() As String
        Get
            Return ResourceManager.GetString("String529", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String53() As String
        Get
            Return ResourceManager.GetString("String53", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String530() As String
        Get
            Return ResourceManager.GetString("String530", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String531() As String
        Get
            Return ResourceManager.GetString("String531", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String532() As String
        Get
            Return ResourceManager.GetString("String532", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String533() As String
        Get
            Return ResourceManager.GetString("String533", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String534() As String
        Get
            Return ResourceManager.GetString("String534", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String535() As String
        Get
            Return ResourceManager.GetString("String535", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String536() As String
        Get
            Return ResourceManager.GetString("String536", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String537() As String
        Get
            Return ResourceManager.GetString("String537", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String538() As String
        Get
            Return ResourceManager.GetString("String538", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String539() As String
        Get
            Return ResourceManager.GetString("String539", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String54() As String
        Get
            Return ResourceManager.GetString("String54", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String540() As String
        Get
            Return ResourceManager.GetString("String540", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String541() As String
        Get
            Return ResourceManager.GetString("String541", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String542() As String
        Get
            Return ResourceManager.GetString("String542", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String543() As String
        Get
            Return ResourceManager.GetString("String543", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String544() As String
        Get
            Return ResourceManager.GetString("String544", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String545() As String
        Get
            Return ResourceManager.GetString("String545", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String546() As String
        Get
            Return ResourceManager.GetString("String546", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String547() As String
        Get
            Return ResourceManager.GetString("String547", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String548() As String
        Get
            Return ResourceManager.GetString("String548", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String549() As String
        Get
            Return ResourceManager.GetString("String549", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String55() As String
        Get
            Return ResourceManager.GetString("String55", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String550() As String
        Get
            Return ResourceManager.GetString("String550", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String551() As String
        Get
            Return ResourceManager.GetString("String551", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String552() As String
        Get
            Return ResourceManager.GetString("String552", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String553() As String
        Get
            Return ResourceManager.GetString("String553", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String554() As String
        Get
            Return ResourceManager.GetString("String554", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String555() As String
        Get
            Return ResourceManager.GetString("String555", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String556() As String
        Get
            Return ResourceManager.GetString("String556", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String557() As String
        Get
            Return ResourceManager.GetString("String557", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String558() As String
        Get
            Return ResourceManager.GetString("String558", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String559() As String
        Get
            Return ResourceManager.GetString("String559", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String56() As String
        Get
            Return ResourceManager.GetString("String56", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String560() As String
        Get
            Return ResourceManager.GetString("String560", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String561() As String
        Get
            Return ResourceManager.GetString("String561", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String562() As String
        Get
            Return ResourceManager.GetString("String562", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String563() As String
        Get
            Return ResourceManager.GetString("String563", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String564() As String
        Get
            Return ResourceManager.GetString("String564", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String565() As String
        Get
            Return ResourceManager.GetString("String565", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String566() As String
        Get
            Return ResourceManager.GetString("String566", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String567() As String
        Get
            Return ResourceManager.GetString("String567", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String568() As String
        Get
            Return ResourceManager.GetString("String568", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String569() As String
        Get
            Return ResourceManager.GetString("String569", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String57() As String
        Get
            Return ResourceManager.GetString("String57", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String570() As String
        Get
            Return ResourceManager.GetString("String570", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String571() As String
        Get
            Return ResourceManager.GetString("String571", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String572() As String
        Get
            Return ResourceManager.GetString("String572", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String573() As String
        Get
            Return ResourceManager.GetString("String573", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String574() As String
        Get
            Return ResourceManager.GetString("String574", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String575() As String
        Get
            Return ResourceManager.GetString("String575", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String576() As String
        Get
            Return ResourceManager.GetString("String576", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String577() As String
        Get
            Return ResourceManager.GetString("String577", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String578() As String
        Get
            Return ResourceManager.GetString("String578", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String579() As String
        Get
            Return ResourceManager.GetString("String579", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String58() As String
        Get
            Return ResourceManager.GetString("String58", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String580() As String
        Get
            Return ResourceManager.GetString("String580", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String581() As String
        Get
            Return ResourceManager.GetString("String581", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String582() As String
        Get
            Return ResourceManager.GetString("String582", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String583() As String
        Get
            Return ResourceManager.GetString("String583", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String584() As String
        Get
            Return ResourceManager.GetString("String584", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String585() As String
        Get
            Return ResourceManager.GetString("String585", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String586() As String
        Get
            Return ResourceManager.GetString("String586", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String587() As String
        Get
            Return ResourceManager.GetString("String587", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String588() As String
        Get
            Return ResourceManager.GetString("String588", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String589() As String
        Get
            Return ResourceManager.GetString("String589", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String59() As String
        Get
            Return ResourceManager.GetString("String59", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String590() As String
        Get
            Return ResourceManager.GetString("String590", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String591() As String
        Get
            Return ResourceManager.GetString("String591", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String592() As String
        Get
            Return ResourceManager.GetString("String592", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String593() As String
        Get
            Return ResourceManager.GetString("String593", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String594() As String
        Get
            Return ResourceManager.GetString("String594", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String595() As String
        Get
            Return ResourceManager.GetString("String595", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String596() As String
        Get
            Return ResourceManager.GetString("String596", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String597() As String
        Get
            Return ResourceManager.GetString("String597", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String598() As String
        Get
            Return ResourceManager.GetString("String598", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String599() As String
        Get
            Return ResourceManager.GetString("String599", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String6() As String
        Get
            Return ResourceManager.GetString("String6", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String60() As String
        Get
            Return ResourceManager.GetString("String60", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String600() As String
        Get
            Return ResourceManager.GetString("String600", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String601() As String
        Get
            Return ResourceManager.GetString("String601", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String602() As String
        Get
            Return ResourceManager.GetString("String602", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String603() As String
        Get
            Return ResourceManager.GetString("String603", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String604() As String
        Get
            Return ResourceManager.GetString("String604", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String605() As String
        Get
            Return ResourceManager.GetString("String605", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String606() As String
        Get
            Return ResourceManager.GetString("String606", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String607() As String
        Get
            Return ResourceManager.GetString("String607", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String608() As String
        Get
            Return ResourceManager.GetString("String608", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String609() As String
        Get
            Return ResourceManager.GetString("String609", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String61() As String
        Get
            Return ResourceManager.GetString("String61", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String610() As String
        Get
            Return ResourceManager.GetString("String610", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String611() As String
        Get
            Return ResourceManager.GetString("String611", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String612() As String
        Get
            Return ResourceManager.GetString("String612", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String613() As String
        Get
            Return ResourceManager.GetString("String613", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String614() As String
        Get
            Return ResourceManager.GetString("String614", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String615() As String
        Get
            Return ResourceManager.GetString("String615", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String616() As String
        Get
            Return ResourceManager.GetString("String616", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String617() As String
        Get
            Return ResourceManager.GetString("String617", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String618() As String
        Get
            Return ResourceManager.GetString("String618", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String619() As String
        Get
            Return ResourceManager.GetString("String619", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String62() As String
        Get
            Return ResourceManager.GetString("String62", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String620() As String
        Get
            Return ResourceManager.GetString("String620", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String621() As String
        Get
            Return ResourceManager.GetString("String621", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String622() As String
        Get
            Return ResourceManager.GetString("String622", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String623() As String
        Get
            Return ResourceManager.GetString("String623", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String624() As String
        Get
            Return ResourceManager.GetString("String624", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String625() As String
        Get
            Return ResourceManager.GetString("String625", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String626() As String
        Get
            Return ResourceManager.GetString("String626", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String627() As String
        Get
            Return ResourceManager.GetString("String627", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String628() As String
        Get
            Return ResourceManager.GetString("String628", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String629() As String
        Get
            Return ResourceManager.GetString("String629", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String63() As String
        Get
            Return ResourceManager.GetString("String63", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String630() As String
        Get
            Return ResourceManager.GetString("String630", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String631() As String
        Get
            Return ResourceManager.GetString("String631", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String632() As String
        Get
            Return ResourceManager.GetString("String632", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String633() As String
        Get
            Return ResourceManager.GetString("String633", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String634() As String
        Get
            Return ResourceManager.GetString("String634", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String635() As String
        Get
            Return ResourceManager.GetString("String635", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String636() As String
        Get
            Return ResourceManager.GetString("String636", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String637() As String
        Get
            Return ResourceManager.GetString("String637", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String638() As String
        Get
            Return ResourceManager.GetString("String638", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String639() As String
        Get
            Return ResourceManager.GetString("String639", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String64() As String
        Get
            Return ResourceManager.GetString("String64", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String640() As String
        Get
            Return ResourceManager.GetString("String640", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String641() As String
        Get
            Return ResourceManager.GetString("String641", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String642() As String
        Get
            Return ResourceManager.GetString("String642", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String643() As String
        Get
            Return ResourceManager.GetString("String643", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String644() As String
        Get
            Return ResourceManager.GetString("String644", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String645() As String
        Get
            Return ResourceManager.GetString("String645", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String646() As String
        Get
            Return ResourceManager.GetString("String646", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String647() As String
        Get
            Return ResourceManager.GetString("String647", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String648() As String
        Get
            Return ResourceManager.GetString("String648", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String649() As String
        Get
            Return ResourceManager.GetString("String649", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String65() As String
        Get
            Return ResourceManager.GetString("String65", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String650() As String
        Get
            Return ResourceManager.GetString("String650", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String651() As String
        Get
            Return ResourceManager.GetString("String651", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String652() As String
        Get
            Return ResourceManager.GetString("String652", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String653() As String
        Get
            Return ResourceManager.GetString("String653", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String654() As String
        Get
            Return ResourceManager.GetString("String654", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String655() As String
        Get
            Return ResourceManager.GetString("String655", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String656() As String
        Get
            Return ResourceManager.GetString("String656", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String657() As String
        Get
            Return ResourceManager.GetString("String657", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String658() As String
        Get
            Return ResourceManager.GetString("String658", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String659() As String
        Get
            Return ResourceManager.GetString("String659", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String66() As String
        Get
            Return ResourceManager.GetString("String66", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String660() As String
        Get
            Return ResourceManager.GetString("String660", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String661() As String
        Get
            Return ResourceManager.GetString("String661", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String662() As String
        Get
            Return ResourceManager.GetString("String662", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String663() As String
        Get
            Return ResourceManager.GetString("String663", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String664() As String
        Get
            Return ResourceManager.GetString("String664", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String665() As String
        Get
            Return ResourceManager.GetString("String665", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String666() As String
        Get
            Return ResourceManager.GetString("String666", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String667() As String
        Get
            Return ResourceManager.GetString("String667", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String668() As String
        Get
            Return ResourceManager.GetString("String668", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String669() As String
        Get
            Return ResourceManager.GetString("String669", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String67() As String
        Get
            Return ResourceManager.GetString("String67", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String670() As String
        Get
            Return ResourceManager.GetString("String670", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String671() As String
        Get
            Return ResourceManager.GetString("String671", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String672() As String
        Get
            Return ResourceManager.GetString("String672", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String673() As String
        Get
            Return ResourceManager.GetString("String673", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String674() As String
        Get
            Return ResourceManager.GetString("String674", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String675() As String
        Get
            Return ResourceManager.GetString("String675", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String676() As String
        Get
            Return ResourceManager.GetString("String676", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String677() As String
        Get
            Return ResourceManager.GetString("String677", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String678() As String
        Get
            Return ResourceManager.GetString("String678", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String679() As String
        Get
            Return ResourceManager.GetString("String679", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String68() As String
        Get
            Return ResourceManager.GetString("String68", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String680() As String
        Get
            Return ResourceManager.GetString("String680", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String681() As String
        Get
            Return ResourceManager.GetString("String681", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String682() As String
        Get
            Return ResourceManager.GetString("String682", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String683() As String
        Get
            Return ResourceManager.GetString("String683", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String684() As String
        Get
            Return ResourceManager.GetString("String684", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String685() As String
        Get
            Return ResourceManager.GetString("String685", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String686() As String
        Get
            Return ResourceManager.GetString("String686", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String687() As String
        Get
            Return ResourceManager.GetString("String687", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String688() As String
        Get
            Return ResourceManager.GetString("String688", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String689() As String
        Get
            Return ResourceManager.GetString("String689", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String69() As String
        Get
            Return ResourceManager.GetString("String69", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String690() As String
        Get
            Return ResourceManager.GetString("String690", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String691() As String
        Get
            Return ResourceManager.GetString("String691", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String692() As String
        Get
            Return ResourceManager.GetString("String692", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String693() As String
        Get
            Return ResourceManager.GetString("String693", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String694() As String
        Get
            Return ResourceManager.GetString("String694", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String695() As String
        Get
            Return ResourceManager.GetString("String695", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String696() As String
        Get
            Return ResourceManager.GetString("String696", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String697() As String
        Get
            Return ResourceManager.GetString("String697", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String698() As String
        Get
            Return ResourceManager.GetString("String698", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String699() As String
        Get
            Return ResourceManager.GetString("String699", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String7() As String
        Get
            Return ResourceManager.GetString("String7", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String70() As String
        Get
            Return ResourceManager.GetString("String70", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String700() As String
        Get
            Return ResourceManager.GetString("String700", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String701() As String
        Get
            Return ResourceManager.GetString("String701", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String702() As String
        Get
            Return ResourceManager.GetString("String702", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String703() As String
        Get
            Return ResourceManager.GetString("String703", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String704() As String
        Get
            Return ResourceManager.GetString("String704", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String705() As String
        Get
            Return ResourceManager.GetString("String705", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String706() As String
        Get
            Return ResourceManager.GetString("String706", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String707() As String
        Get
            Return ResourceManager.GetString("String707", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String708() As String
        Get
            Return ResourceManager.GetString("String708", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String709() As String
        Get
            Return ResourceManager.GetString("String709", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String71() As String
        Get
            Return ResourceManager.GetString("String71", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String710() As String
        Get
            Return ResourceManager.GetString("String710", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String711() As String
        Get
            Return ResourceManager.GetString("String711", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String712() As String
        Get
            Return ResourceManager.GetString("String712", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String713() As String
        Get
            Return ResourceManager.GetString("String713", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String714() As String
        Get
            Return ResourceManager.GetString("String714", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String715() As String
        Get
            Return ResourceManager.GetString("String715", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String716() As String
        Get
            Return ResourceManager.GetString("String716", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String717() As String
        Get
            Return ResourceManager.GetString("String717", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String718() As String
        Get
            Return ResourceManager.GetString("String718", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String719() As String
        Get
            Return ResourceManager.GetString("String719", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String72() As String
        Get
            Return ResourceManager.GetString("String72", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String720() As String
        Get
            Return ResourceManager.GetString("String720", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String721() As String
        Get
            Return ResourceManager.GetString("String721", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String722() As String
        Get
            Return ResourceManager.GetString("String722", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String723() As String
        Get
            Return ResourceManager.GetString("String723", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String724() As String
        Get
            Return ResourceManager.GetString("String724", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String725() As String
        Get
            Return ResourceManager.GetString("String725", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String726() As String
        Get
            Return ResourceManager.GetString("String726", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String727() As String
        Get
            Return ResourceManager.GetString("String727", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String728() As String
        Get
            Return ResourceManager.GetString("String728", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String729() As String
        Get
            Return ResourceManager.GetString("String729", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String73() As String
        Get
            Return ResourceManager.GetString("String73", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String730() As String
        Get
            Return ResourceManager.GetString("String730", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String731() As String
        Get
            Return ResourceManager.GetString("String731", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String732() As String
        Get
            Return ResourceManager.GetString("String732", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String733() As String
        Get
            Return ResourceManager.GetString("String733", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String734() As String
        Get
            Return ResourceManager.GetString("String734", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String735() As String
        Get
            Return ResourceManager.GetString("String735", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String736() As String
        Get
            Return ResourceManager.GetString("String736", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String737() As String
        Get
            Return ResourceManager.GetString("String737", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String738() As String
        Get
            Return ResourceManager.GetString("String738", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String739() As String
        Get
            Return ResourceManager.GetString("String739", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String74() As String
        Get
            Return ResourceManager.GetString("String74", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String740() As String
        Get
            Return ResourceManager.GetString("String740", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String741() As String
        Get
            Return ResourceManager.GetString("String741", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String742() As String
        Get
            Return ResourceManager.GetString("String742", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String743() As String
        Get
            Return ResourceManager.GetString("String743", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String744() As String
        Get
            Return ResourceManager.GetString("String744", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String745() As String
        Get
            Return ResourceManager.GetString("String745", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String746() As String
        Get
            Return ResourceManager.GetString("String746", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String747() As String
        Get
            Return ResourceManager.GetString("String747", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String748() As String
        Get
            Return ResourceManager.GetString("String748", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String749() As String
        Get
            Return ResourceManager.GetString("String749", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String75() As String
        Get
            Return ResourceManager.GetString("String75", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String750() As String
        Get
            Return ResourceManager.GetString("String750", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String751() As String
        Get
            Return ResourceManager.GetString("String751", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String752() As String
        Get
            Return ResourceManager.GetString("String752", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String753() As String
        Get
            Return ResourceManager.GetString("String753", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String754() As String
        Get
            Return ResourceManager.GetString("String754", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String755() As String
        Get
            Return ResourceManager.GetString("String755", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String756() As String
        Get
            Return ResourceManager.GetString("String756", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String757() As String
        Get
            Return ResourceManager.GetString("String757", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String758() As String
        Get
            Return ResourceManager.GetString("String758", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String759() As String
        Get
            Return ResourceManager.GetString("String759", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String76() As String
        Get
            Return ResourceManager.GetString("String76", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String760() As String
        Get
            Return ResourceManager.GetString("String760", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String761() As String
        Get
            Return ResourceManager.GetString("String761", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String762() As String
        Get
            Return ResourceManager.GetString("String762", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String763() As String
        Get
            Return ResourceManager.GetString("String763", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String764() As String
        Get
            Return ResourceManager.GetString("String764", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String765() As String
        Get
            Return ResourceManager.GetString("String765", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String766() As String
        Get
            Return ResourceManager.GetString("String766", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String767() As String
        Get
            Return ResourceManager.GetString("String767", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String768() As String
        Get
            Return ResourceManager.GetString("String768", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String769() As String
        Get
            Return ResourceManager.GetString("String769", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String77() As String
        Get
            Return ResourceManager.GetString("String77", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String770() As String
        Get
            Return ResourceManager.GetString("String770", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String771() As String
        Get
            Return ResourceManager.GetString("String771", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String772() As String
        Get
            Return ResourceManager.GetString("String772", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String773() As String
        Get
            Return ResourceManager.GetString("String773", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String774() As String
        Get
            Return ResourceManager.GetString("String774", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String775() As String
        Get
            Return ResourceManager.GetString("String775", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String776() As String
        Get
            Return ResourceManager.GetString("String776", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String777() As String
        Get
            Return ResourceManager.GetString("String777", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String778() As String
        Get
            Return ResourceManager.GetString("String778", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String779() As String
        Get
            Return ResourceManager.GetString("String779", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String78() As String
        Get
            Return ResourceManager.GetString("String78", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String780() As String
        Get
            Return ResourceManager.GetString("String780", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String781() As String
        Get
            Return ResourceManager.GetString("String781", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String782() As String
        Get
            Return ResourceManager.GetString("String782", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String783() As String
        Get
            Return ResourceManager.GetString("String783", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String784() As String
        Get
            Return ResourceManager.GetString("String784", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String785() As String
        Get
            Return ResourceManager.GetString("String785", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String786() As String
        Get
            Return ResourceManager.GetString("String786", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String787() As String
        Get
            Return ResourceManager.GetString("String787", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String788() As String
        Get
            Return ResourceManager.GetString("String788", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String789() As String
        Get
            Return ResourceManager.GetString("String789", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String79() As String
        Get
            Return ResourceManager.GetString("String79", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String790() As String
        Get
            Return ResourceManager.GetString("String790", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String791() As String
        Get
            Return ResourceManager.GetString("String791", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String792() As String
        Get
            Return ResourceManager.GetString("String792", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String793() As String
        Get
            Return ResourceManager.GetString("String793", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String794() As String
        Get
            Return ResourceManager.GetString("String794", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String795() As String
        Get
            Return ResourceManager.GetString("String795", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String796() As String
        Get
            Return ResourceManager.GetString("String796", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String797() As String
        Get
            Return ResourceManager.GetString("String797", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String798() As String
        Get
            Return ResourceManager.GetString("String798", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String799() As String
        Get
            Return ResourceManager.GetString("String799", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String8() As String
        Get
            Return ResourceManager.GetString("String8", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String80() As String
        Get
            Return ResourceManager.GetString("String80", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String800() As String
        Get
            Return ResourceManager.GetString("String800", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String801() As String
        Get
            Return ResourceManager.GetString("String801", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String802() As String
        Get
            Return ResourceManager.GetString("String802", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String803() As String
        Get
            Return ResourceManager.GetString("String803", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String804() As String
        Get
            Return ResourceManager.GetString("String804", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String805() As String
        Get
            Return ResourceManager.GetString("String805", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String806() As String
        Get
            Return ResourceManager.GetString("String806", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String807() As String
        Get
            Return ResourceManager.GetString("String807", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String808() As String
        Get
            Return ResourceManager.GetString("String808", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String809() As String
        Get
            Return ResourceManager.GetString("String809", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String81() As String
        Get
            Return ResourceManager.GetString("String81", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String810() As String
        Get
            Return ResourceManager.GetString("String810", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String811() As String
        Get
            Return ResourceManager.GetString("String811", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String812() As String
        Get
            Return ResourceManager.GetString("String812", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String813() As String
        Get
            Return ResourceManager.GetString("String813", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String814() As String
        Get
            Return ResourceManager.GetString("String814", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String815() As String
        Get
            Return ResourceManager.GetString("String815", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String816() As String
        Get
            Return ResourceManager.GetString("String816", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String817() As String
        Get
            Return ResourceManager.GetString("String817", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String818() As String
        Get
            Return ResourceManager.GetString("String818", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String819() As String
        Get
            Return ResourceManager.GetString("String819", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String82() As String
        Get
            Return ResourceManager.GetString("String82", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String820() As String
        Get
            Return ResourceManager.GetString("String820", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String821() As String
        Get
            Return ResourceManager.GetString("String821", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String822() As String
        Get
            Return ResourceManager.GetString("String822", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String823() As String
        Get
            Return ResourceManager.GetString("String823", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String824() As String
        Get
            Return ResourceManager.GetString("String824", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String825() As String
        Get
            Return ResourceManager.GetString("String825", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String826() As String
        Get
            Return ResourceManager.GetString("String826", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String826a() As String
        Get
            Return ResourceManager.GetString("String826a", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String827() As String
        Get
            Return ResourceManager.GetString("String827", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String828() As String
        Get
            Return ResourceManager.GetString("String828", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String829() As String
        Get
            Return ResourceManager.GetString("String829", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String829a() As String
        Get
            Return ResourceManager.GetString("String829a", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String83() As String
        Get
            Return ResourceManager.GetString("String83", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String830() As String
        Get
            Return ResourceManager.GetString("String830", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String831() As String
        Get
            Return ResourceManager.GetString("String831", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String832() As String
        Get
            Return ResourceManager.GetString("String832", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String833() As String
        Get
            Return ResourceManager.GetString("String833", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String834() As String
        Get
            Return ResourceManager.GetString("String834", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String835() As String
        Get
            Return ResourceManager.GetString("String835", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String836() As String
        Get
            Return ResourceManager.GetString("String836", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String837() As String
        Get
            Return ResourceManager.GetString("String837", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String838() As String
        Get
            Return ResourceManager.GetString("String838", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String839() As String
        Get
            Return ResourceManager.GetString("String839", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String84() As String
        Get
            Return ResourceManager.GetString("String84", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String840() As String
        Get
            Return ResourceManager.GetString("String840", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String841() As String
        Get
            Return ResourceManager.GetString("String841", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String842() As String
        Get
            Return ResourceManager.GetString("String842", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String843() As String
        Get
            Return ResourceManager.GetString("String843", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String844() As String
        Get
            Return ResourceManager.GetString("String844", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String845() As String
        Get
            Return ResourceManager.GetString("String845", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String846() As String
        Get
            Return ResourceManager.GetString("String846", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String847() As String
        Get
            Return ResourceManager.GetString("String847", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String848() As String
        Get
            Return ResourceManager.GetString("String848", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String849() As String
        Get
            Return ResourceManager.GetString("String849", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String85() As String
        Get
            Return ResourceManager.GetString("String85", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String850() As String
        Get
            Return ResourceManager.GetString("String850", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String850a() As String
        Get
            Return ResourceManager.GetString("String850a", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String851() As String
        Get
            Return ResourceManager.GetString("String851", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String851a() As String
        Get
            Return ResourceManager.GetString("String851a", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String852() As String
        Get
            Return ResourceManager.GetString("String852", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String853() As String
        Get
            Return ResourceManager.GetString("String853", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String854() As String
        Get
            Return ResourceManager.GetString("String854", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String855() As String
        Get
            Return ResourceManager.GetString("String855", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String856() As String
        Get
            Return ResourceManager.GetString("String856", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String857() As String
        Get
            Return ResourceManager.GetString("String857", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String858() As String
        Get
            Return ResourceManager.GetString("String858", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String859() As String
        Get
            Return ResourceManager.GetString("String859", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String86() As String
        Get
            Return ResourceManager.GetString("String86", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String860() As String
        Get
            Return ResourceManager.GetString("String860", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String861() As String
        Get
            Return ResourceManager.GetString("String861", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String862() As String
        Get
            Return ResourceManager.GetString("String862", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String863() As String
        Get
            Return ResourceManager.GetString("String863", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String864() As String
        Get
            Return ResourceManager.GetString("String864", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String865() As String
        Get
            Return ResourceManager.GetString("String865", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String866() As String
        Get
            Return ResourceManager.GetString("String866", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String867() As String
        Get
            Return ResourceManager.GetString("String867", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String868() As String
        Get
            Return ResourceManager.GetString("String868", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String869() As String
        Get
            Return ResourceManager.GetString("String869", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String87() As String
        Get
            Return ResourceManager.GetString("String87", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String870() As String
        Get
            Return ResourceManager.GetString("String870", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String871() As String
        Get
            Return ResourceManager.GetString("String871", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String872() As String
        Get
            Return ResourceManager.GetString("String872", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String873() As String
        Get
            Return ResourceManager.GetString("String873", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String874() As String
        Get
            Return ResourceManager.GetString("String874", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String875() As String
        Get
            Return ResourceManager.GetString("String875", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String876() As String
        Get
            Return ResourceManager.GetString("String876", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String877() As String
        Get
            Return ResourceManager.GetString("String877", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String878() As String
        Get
            Return ResourceManager.GetString("String878", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String879() As String
        Get
            Return ResourceManager.GetString("String879", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String88() As String
        Get
            Return ResourceManager.GetString("String88", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String880() As String
        Get
            Return ResourceManager.GetString("String880", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String881() As String
        Get
            Return ResourceManager.GetString("String881", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String882() As String
        Get
            Return ResourceManager.GetString("String882", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String883() As String
        Get
            Return ResourceManager.GetString("String883", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String884() As String
        Get
            Return ResourceManager.GetString("String884", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String885() As String
        Get
            Return ResourceManager.GetString("String885", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String886() As String
        Get
            Return ResourceManager.GetString("String886", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String887() As String
        Get
            Return ResourceManager.GetString("String887", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String888() As String
        Get
            Return ResourceManager.GetString("String888", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String889() As String
        Get
            Return ResourceManager.GetString("String889", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String89() As String
        Get
            Return ResourceManager.GetString("String89", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String890() As String
        Get
            Return ResourceManager.GetString("String890", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String891() As String
        Get
            Return ResourceManager.GetString("String891", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String892() As String
        Get
            Return ResourceManager.GetString("String892", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String893() As String
        Get
            Return ResourceManager.GetString("String893", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String894() As String
        Get
            Return ResourceManager.GetString("String894", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String895() As String
        Get
            Return ResourceManager.GetString("String895", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String896() As String
        Get
            Return ResourceManager.GetString("String896", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String897() As String
        Get
            Return ResourceManager.GetString("String897", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String898() As String
        Get
            Return ResourceManager.GetString("String898", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String899() As String
        Get
            Return ResourceManager.GetString("String899", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String9() As String
        Get
            Return ResourceManager.GetString("String9", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String90() As String
        Get
            Return ResourceManager.GetString("String90", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String900() As String
        Get
            Return ResourceManager.GetString("String900", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String901() As String
        Get
            Return ResourceManager.GetString("String901", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String902() As String
        Get
            Return ResourceManager.GetString("String902", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String903() As String
        Get
            Return ResourceManager.GetString("String903", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String904() As String
        Get
            Return ResourceManager.GetString("String904", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String905() As String
        Get
            Return ResourceManager.GetString("String905", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String906() As String
        Get
            Return ResourceManager.GetString("String906", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String906a() As String
        Get
            Return ResourceManager.GetString("String906a", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String907() As String
        Get
            Return ResourceManager.GetString("String907", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String908() As String
        Get
            Return ResourceManager.GetString("String908", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String909() As String
        Get
            Return ResourceManager.GetString("String909", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String91() As String
        Get
            Return ResourceManager.GetString("String91", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String910() As String
        Get
            Return ResourceManager.GetString("String910", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String911() As String
        Get
            Return ResourceManager.GetString("String911", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String912() As String
        Get
            Return ResourceManager.GetString("String912", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String913() As String
        Get
            Return ResourceManager.GetString("String913", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String914() As String
        Get
            Return ResourceManager.GetString("String914", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String915() As String
        Get
            Return ResourceManager.GetString("String915", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String916() As String
        Get
            Return ResourceManager.GetString("String916", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String917() As String
        Get
            Return ResourceManager.GetString("String917", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String918() As String
        Get
            Return ResourceManager.GetString("String918", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String919() As String
        Get
            Return ResourceManager.GetString("String919", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String92() As String
        Get
            Return ResourceManager.GetString("String92", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String920() As String
        Get
            Return ResourceManager.GetString("String920", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String921() As String
        Get
            Return ResourceManager.GetString("String921", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String922() As String
        Get
            Return ResourceManager.GetString("String922", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String923() As String
        Get
            Return ResourceManager.GetString("String923", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String924() As String
        Get
            Return ResourceManager.GetString("String924", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String925() As String
        Get
            Return ResourceManager.GetString("String925", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String926() As String
        Get
            Return ResourceManager.GetString("String926", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String927() As String
        Get
            Return ResourceManager.GetString("String927", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String928() As String
        Get
            Return ResourceManager.GetString("String928", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String929() As String
        Get
            Return ResourceManager.GetString("String929", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String93() As String
        Get
            Return ResourceManager.GetString("String93", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String930() As String
        Get
            Return ResourceManager.GetString("String930", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String931() As String
        Get
            Return ResourceManager.GetString("String931", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String932() As String
        Get
            Return ResourceManager.GetString("String932", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String933() As String
        Get
            Return ResourceManager.GetString("String933", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String934() As String
        Get
            Return ResourceManager.GetString("String934", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String935() As String
        Get
            Return ResourceManager.GetString("String935", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String936() As String
        Get
            Return ResourceManager.GetString("String936", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String937() As String
        Get
            Return ResourceManager.GetString("String937", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String938() As String
        Get
            Return ResourceManager.GetString("String938", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String939() As String
        Get
            Return ResourceManager.GetString("String939", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String94() As String
        Get
            Return ResourceManager.GetString("String94", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String940() As String
        Get
            Return ResourceManager.GetString("String940", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String941() As String
        Get
            Return ResourceManager.GetString("String941", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String942() As String
        Get
            Return ResourceManager.GetString("String942", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String943() As String
        Get
            Return ResourceManager.GetString("String943", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String944() As String
        Get
            Return ResourceManager.GetString("String944", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String945() As String
        Get
            Return ResourceManager.GetString("String945", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String946() As String
        Get
            Return ResourceManager.GetString("String946", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String946a() As String
        Get
            Return ResourceManager.GetString("String946a", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String947() As String
        Get
            Return ResourceManager.GetString("String947", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String948() As String
        Get
            Return ResourceManager.GetString("String948", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String949() As String
        Get
            Return ResourceManager.GetString("String949", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String95() As String
        Get
            Return ResourceManager.GetString("String95", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String950() As String
        Get
            Return ResourceManager.GetString("String950", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String951() As String
        Get
            Return ResourceManager.GetString("String951", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String952() As String
        Get
            Return ResourceManager.GetString("String952", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String953() As String
        Get
            Return ResourceManager.GetString("String953", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String954() As String
        Get
            Return ResourceManager.GetString("String954", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String955() As String
        Get
            Return ResourceManager.GetString("String955", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String956() As String
        Get
            Return ResourceManager.GetString("String956", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String957() As String
        Get
            Return ResourceManager.GetString("String957", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String958() As String
        Get
            Return ResourceManager.GetString("String958", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String959() As String
        Get
            Return ResourceManager.GetString("String959", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String96() As String
        Get
            Return ResourceManager.GetString("String96", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String960() As String
        Get
            Return ResourceManager.GetString("String960", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String961() As String
        Get
            Return ResourceManager.GetString("String961", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String962() As String
        Get
            Return ResourceManager.GetString("String962", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String963() As String
        Get
            Return ResourceManager.GetString("String963", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String964() As String
        Get
            Return ResourceManager.GetString("String964", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String965() As String
        Get
            Return ResourceManager.GetString("String965", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String966() As String
        Get
            Return ResourceManager.GetString("String966", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String967() As String
        Get
            Return ResourceManager.GetString("String967", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String968() As String
        Get
            Return ResourceManager.GetString("String968", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String969() As String
        Get
            Return ResourceManager.GetString("String969", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String97() As String
        Get
            Return ResourceManager.GetString("String97", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String970() As String
        Get
            Return ResourceManager.GetString("String970", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String971() As String
        Get
            Return ResourceManager.GetString("String971", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String972() As String
        Get
            Return ResourceManager.GetString("String972", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String973() As String
        Get
            Return ResourceManager.GetString("String973", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String974() As String
        Get
            Return ResourceManager.GetString("String974", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String975() As String
        Get
            Return ResourceManager.GetString("String975", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String976() As String
        Get
            Return ResourceManager.GetString("String976", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String977() As String
        Get
            Return ResourceManager.GetString("String977", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String978() As String
        Get
            Return ResourceManager.GetString("String978", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String979() As String
        Get
            Return ResourceManager.GetString("String979", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String98() As String
        Get
            Return ResourceManager.GetString("String98", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String980() As String
        Get
            Return ResourceManager.GetString("String980", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String981() As String
        Get
            Return ResourceManager.GetString("String981", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String982() As String
        Get
            Return ResourceManager.GetString("String982", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String983() As String
        Get
            Return ResourceManager.GetString("String983", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String984() As String
        Get
            Return ResourceManager.GetString("String984", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String985() As String
        Get
            Return ResourceManager.GetString("String985", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String986() As String
        Get
            Return ResourceManager.GetString("String986", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String987() As String
        Get
            Return ResourceManager.GetString("String987", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String988() As String
        Get
            Return ResourceManager.GetString("String988", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String989() As String
        Get
            Return ResourceManager.GetString("String989", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String99() As String
        Get
            Return ResourceManager.GetString("String99", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String990() As String
        Get
            Return ResourceManager.GetString("String990", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String991() As String
        Get
            Return ResourceManager.GetString("String991", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String992() As String
        Get
            Return ResourceManager.GetString("String992", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String993() As String
        Get
            Return ResourceManager.GetString("String993", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String994() As String
        Get
            Return ResourceManager.GetString("String994", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String995() As String
        Get
            Return ResourceManager.GetString("String995", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String996() As String
        Get
            Return ResourceManager.GetString("String996", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String997() As String
        Get
            Return ResourceManager.GetString("String997", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String998() As String
        Get
            Return ResourceManager.GetString("String998", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property String999() As String
        Get
            Return ResourceManager.GetString("String999", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property StringDefault() As String
        Get
            Return ResourceManager.GetString("StringDefault", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property StringERROR() As String
        Get
            Return ResourceManager.GetString("StringERROR", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property StringExit() As String
        Get
            Return ResourceManager.GetString("StringExit", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property StringNext() As String
        Get
            Return ResourceManager.GetString("StringNext", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property StringNothing() As String
        Get
            Return ResourceManager.GetString("StringNothing", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property StringOFF() As String
        Get
            Return ResourceManager.GetString("StringOFF", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property StringON() As String
        Get
            Return ResourceManager.GetString("StringON", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property StringSelect() As String
        Get
            Return ResourceManager.GetString("StringSelect", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property StringStop() As String
        Get
            Return ResourceManager.GetString("StringStop", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property Target() As String
        Get
            Return ResourceManager.GetString("Target", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property Toggle() As String
        Get
            Return ResourceManager.GetString("Toggle", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property Transition() As String
        Get
            Return ResourceManager.GetString("Transition", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property Treble() As String
        Get
            Return ResourceManager.GetString("Treble", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property [Type]() As String
        Get
            Return ResourceManager.GetString("Type", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property Unknown() As String
        Get
            Return ResourceManager.GetString("Unknown", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property Unlock() As String
        Get
            Return ResourceManager.GetString("Unlock", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property Up() As String
        Get
            Return ResourceManager.GetString("Up", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property Update() As String
        Get
            Return ResourceManager.GetString("Update", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property Username() As String
        Get
            Return ResourceManager.GetString("Username", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property Volume() As String
        Get
            Return ResourceManager.GetString("Volume", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property WARNING() As String
        Get
            Return ResourceManager.GetString("WARNING", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property Web() As String
        Get
            Return ResourceManager.GetString("Web", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property Yes() As String
        Get
            Return ResourceManager.GetString("Yes", resourceCulture)
        End Get
    End Property
End Class
