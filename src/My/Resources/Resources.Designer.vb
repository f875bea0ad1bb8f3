Option Strict On
Option Explicit On

Imports System

Namespace My.Resources
    
    '''<summary>
    '''  A strongly-typed resource class, for looking up localized strings, etc.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "17.0.0.0"),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.Microsoft.VisualBasic.HideModuleNameAttribute()>  _
    Public Module Resources
        
        Private resourceMan As Global.System.Resources.ResourceManager
        
        Private resourceCulture As Global.System.Globalization.CultureInfo
        
        '''<summary>
        '''  Returns the cached ResourceManager instance used by this class.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("InClass.Resources", GetType(Resources).Assembly)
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
        Public Property Culture() As Global.System.Globalization.CultureInfo
            Get
                Return resourceCulture
            End Get
            Set
                resourceCulture = value
            End Set
        End Property
        
        Public ReadOnly Property _Assemble() As String
            Get
                Return ResourceManager.GetString("_Assemble", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property _BlockManager() As String
            Get
                Return ResourceManager.GetString("_BlockManager", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property _Cancel() As String
            Get
                Return ResourceManager.GetString("_Cancel", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property _Class() As String
            Get
                Return ResourceManager.GetString("_Class", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property _Class1() As String
            Get
                Return ResourceManager.GetString("_Class1", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property _Company_Name() As String
            Get
                Return ResourceManager.GetString("_Company_Name", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property _Copy_Table() As String
            Get
                Return ResourceManager.GetString("_Copy_Table", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property _Copyright() As String
            Get
                Return ResourceManager.GetString("_Copyright", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property _Delete() As String
            Get
                Return ResourceManager.GetString("_Delete", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property _Delete_Area() As String
            Get
                Return ResourceManager.GetString("_Delete_Area", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property _Exit() As String
            Get
                Return ResourceManager.GetString("_Exit", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property _Find() As String
            Get
                Return ResourceManager.GetString("_Find", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property _Forms_in_Block() As String
            Get
                Return ResourceManager.GetString("_Forms_in_Block", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property _InClass_School_Timetabling() As String
            Get
                Return ResourceManager.GetString("_InClass_School_Timetabling", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property _Label1() As String
            Get
                Return ResourceManager.GetString("_Label1", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property _Label2() As String
            Get
                Return ResourceManager.GetString("_Label2", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property _Label3() As String
            Get
                Return ResourceManager.GetString("_Label3", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property _Label4() As String
            Get
                Return ResourceManager.GetString("_Label4", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property _Notes() As String
            Get
                Return ResourceManager.GetString("_Notes", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property _OK() As String
            Get
                Return ResourceManager.GetString("_OK", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property _Print() As String
            Get
                Return ResourceManager.GetString("_Print", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property _Product_Name() As String
            Get
                Return ResourceManager.GetString("_Product_Name", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property _Rebuild_History() As String
            Get
                Return ResourceManager.GetString("_Rebuild_History", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property _Relief() As String
            Get
                Return ResourceManager.GetString("_Relief", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property _Room() As String
            Get
                Return ResourceManager.GetString("_Room", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property _Rooms_in_Block() As String
            Get
                Return ResourceManager.GetString("_Rooms_in_Block", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property _Save() As String
            Get
                Return ResourceManager.GetString("_Save", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property _Save_and_Exit() As String
            Get
                Return ResourceManager.GetString("_Save_and_Exit", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property _Select_Timetable_from() As String
            Get
                Return ResourceManager.GetString("_Select_Timetable_from", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property _Subject() As String
            Get
                Return ResourceManager.GetString("_Subject", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property _Subject_Code() As String
            Get
                Return ResourceManager.GetString("_Subject_Code", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property _Subjects_in_Block() As String
            Get
                Return ResourceManager.GetString("_Subjects_in_Block", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property _Teacher() As String
            Get
                Return ResourceManager.GetString("_Teacher", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property _Teachers_in_Block() As String
            Get
                Return ResourceManager.GetString("_Teachers_in_Block", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property _Teachers_on_list() As String
            Get
                Return ResourceManager.GetString("_Teachers_on_list", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property _Teachers_with() As String
            Get
                Return ResourceManager.GetString("_Teachers_with", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property _Timeslots_to_cover() As String
            Get
                Return ResourceManager.GetString("_Timeslots_to_cover", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property _Timetable() As String
            Get
                Return ResourceManager.GetString("_Timetable", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property _TTblocktabler() As String
            Get
                Return ResourceManager.GetString("_TTblocktabler", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property _Use_Enter_Key_for_faster_edditing_Use_Enter_Key() As String
            Get
                Return ResourceManager.GetString("_Use_Enter_Key_for_faster_edditing_Use_Enter_Key", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property _Use_or_rename_TimeTable_to() As String
            Get
                Return ResourceManager.GetString("_Use_or_rename_TimeTable_to", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property _Version() As String
            Get
                Return ResourceManager.GetString("_Version", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property _Yard_Duty_Areas() As String
            Get
                Return ResourceManager.GetString("_Yard_Duty_Areas", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property _YardDuty() As String
            Get
                Return ResourceManager.GetString("_YardDuty", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property Lo1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Lo1", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property newinclass() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("newinclass", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Public ReadOnly Property String1() As String
            Get
                Return ResourceManager.GetString("String1", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property YardDutyCover() As String
            Get
                Return ResourceManager.GetString("YardDutyCover", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property YardDutyFormText() As String
            Get
                Return ResourceManager.GetString("YardDutyFormText", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property YardDutyTeacher() As String
            Get
                Return ResourceManager.GetString("YardDutyTeacher", resourceCulture)
            End Get
        End Property
    End Module
End Namespace
