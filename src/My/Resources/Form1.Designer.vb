Option Strict On
Option Explicit On

Imports System

Namespace My.Resources
    
    '''<summary>
    '''  A strongly-typed resource class, for looking up localized strings, etc.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "2.0.0.0"),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Friend Class Form1
        
        Private Shared resourceMan As Global.System.Resources.ResourceManager
        
        Private Shared resourceCulture As Global.System.Globalization.CultureInfo
        
        <Global.System.Diagnostics.CodeAnalysis.SuppressMessageAttribute("Microsoft.Performance", "CA1811:AvoidUncalledPrivateCode")>  _
        Friend Sub New()
            MyBase.New
        End Sub
        
        '''<summary>
        '''  Returns the cached ResourceManager instance used by this class.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Friend Shared ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("DrumStik.Form1", GetType(Form1).Assembly)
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
        Friend Shared Property Culture() As Global.System.Globalization.CultureInfo
            Get
                Return resourceCulture
            End Get
            Set
                resourceCulture = value
            End Set
        End Property
        
        Friend Shared ReadOnly Property BackGroundWorker1_TrayLocation() As System.Drawing.Point
            Get
                Dim obj As Object = ResourceManager.GetObject("BackGroundWorker1.TrayLocation", resourceCulture)
                Return CType(obj,System.Drawing.Point)
            End Get
        End Property
        
        Friend Shared ReadOnly Property BackGroundWorker2_TrayLocation() As System.Drawing.Point
            Get
                Dim obj As Object = ResourceManager.GetObject("BackGroundWorker2.TrayLocation", resourceCulture)
                Return CType(obj,System.Drawing.Point)
            End Get
        End Property
        
        Friend Shared ReadOnly Property LabelCh1Volume_Locked() As Boolean
            Get
                Dim obj As Object = ResourceManager.GetObject("LabelCh1Volume.Locked", resourceCulture)
                Return CType(obj,Boolean)
            End Get
        End Property
        
        Friend Shared ReadOnly Property LabelCh2Volume_Locked() As Boolean
            Get
                Dim obj As Object = ResourceManager.GetObject("LabelCh2Volume.Locked", resourceCulture)
                Return CType(obj,Boolean)
            End Get
        End Property
        
        Friend Shared ReadOnly Property LabelCh3Volume_Locked() As Boolean
            Get
                Dim obj As Object = ResourceManager.GetObject("LabelCh3Volume.Locked", resourceCulture)
                Return CType(obj,Boolean)
            End Get
        End Property
        
        Friend Shared ReadOnly Property LabelCh4Volume_Locked() As Boolean
            Get
                Dim obj As Object = ResourceManager.GetObject("LabelCh4Volume.Locked", resourceCulture)
                Return CType(obj,Boolean)
            End Get
        End Property
        
        Friend Shared ReadOnly Property LabelCh5Volume_Locked() As Boolean
            Get
                Dim obj As Object = ResourceManager.GetObject("LabelCh5Volume.Locked", resourceCulture)
                Return CType(obj,Boolean)
            End Get
        End Property
        
        Friend Shared ReadOnly Property LabelCh6Volume_Locked() As Boolean
            Get
                Dim obj As Object = ResourceManager.GetObject("LabelCh6Volume.Locked", resourceCulture)
                Return CType(obj,Boolean)
            End Get
        End Property
        
        Friend Shared ReadOnly Property LabelCh7Volume_Locked() As Boolean
            Get
                Dim obj As Object = ResourceManager.GetObject("LabelCh7Volume.Locked", resourceCulture)
                Return CType(obj,Boolean)
            End Get
        End Property
        
        Friend Shared ReadOnly Property LabelCh8Volume_Locked() As Boolean
            Get
                Dim obj As Object = ResourceManager.GetObject("LabelCh8Volume.Locked", resourceCulture)
                Return CType(obj,Boolean)
            End Get
        End Property
        
        Friend Shared ReadOnly Property LabelCh9Volume_Locked() As Boolean
            Get
                Dim obj As Object = ResourceManager.GetObject("LabelCh9Volume.Locked", resourceCulture)
                Return CType(obj,Boolean)
            End Get
        End Property
        
        Friend Shared ReadOnly Property OpenFileDialog1_TrayLocation() As System.Drawing.Point
            Get
                Dim obj As Object = ResourceManager.GetObject("OpenFileDialog1.TrayLocation", resourceCulture)
                Return CType(obj,System.Drawing.Point)
            End Get
        End Property
        
        Friend Shared ReadOnly Property RadioButtonCH1_Locked() As Boolean
            Get
                Dim obj As Object = ResourceManager.GetObject("RadioButtonCH1.Locked", resourceCulture)
                Return CType(obj,Boolean)
            End Get
        End Property
        
        Friend Shared ReadOnly Property RadioButtonCH2_Locked() As Boolean
            Get
                Dim obj As Object = ResourceManager.GetObject("RadioButtonCH2.Locked", resourceCulture)
                Return CType(obj,Boolean)
            End Get
        End Property
        
        Friend Shared ReadOnly Property RadioButtonCH3_Locked() As Boolean
            Get
                Dim obj As Object = ResourceManager.GetObject("RadioButtonCH3.Locked", resourceCulture)
                Return CType(obj,Boolean)
            End Get
        End Property
        
        Friend Shared ReadOnly Property RadioButtonCH4_Locked() As Boolean
            Get
                Dim obj As Object = ResourceManager.GetObject("RadioButtonCH4.Locked", resourceCulture)
                Return CType(obj,Boolean)
            End Get
        End Property
        
        Friend Shared ReadOnly Property RadioButtonCH5_Locked() As Boolean
            Get
                Dim obj As Object = ResourceManager.GetObject("RadioButtonCH5.Locked", resourceCulture)
                Return CType(obj,Boolean)
            End Get
        End Property
        
        Friend Shared ReadOnly Property RadioButtonCH6_Locked() As Boolean
            Get
                Dim obj As Object = ResourceManager.GetObject("RadioButtonCH6.Locked", resourceCulture)
                Return CType(obj,Boolean)
            End Get
        End Property
        
        Friend Shared ReadOnly Property RadioButtonCH7_Locked() As Boolean
            Get
                Dim obj As Object = ResourceManager.GetObject("RadioButtonCH7.Locked", resourceCulture)
                Return CType(obj,Boolean)
            End Get
        End Property
        
        Friend Shared ReadOnly Property RadioButtonCH8_Locked() As Boolean
            Get
                Dim obj As Object = ResourceManager.GetObject("RadioButtonCH8.Locked", resourceCulture)
                Return CType(obj,Boolean)
            End Get
        End Property
        
        Friend Shared ReadOnly Property RadioButtonCH9_Locked() As Boolean
            Get
                Dim obj As Object = ResourceManager.GetObject("RadioButtonCH9.Locked", resourceCulture)
                Return CType(obj,Boolean)
            End Get
        End Property
        
        Friend Shared ReadOnly Property SaveFileDialog1_TrayLocation() As System.Drawing.Point
            Get
                Dim obj As Object = ResourceManager.GetObject("SaveFileDialog1.TrayLocation", resourceCulture)
                Return CType(obj,System.Drawing.Point)
            End Get
        End Property
        
        Friend Shared ReadOnly Property tbCH1Volume_Locked() As Boolean
            Get
                Dim obj As Object = ResourceManager.GetObject("tbCH1Volume.Locked", resourceCulture)
                Return CType(obj,Boolean)
            End Get
        End Property
        
        Friend Shared ReadOnly Property tbCH2Volume_Locked() As Boolean
            Get
                Dim obj As Object = ResourceManager.GetObject("tbCH2Volume.Locked", resourceCulture)
                Return CType(obj,Boolean)
            End Get
        End Property
        
        Friend Shared ReadOnly Property tbCH3Volume_Locked() As Boolean
            Get
                Dim obj As Object = ResourceManager.GetObject("tbCH3Volume.Locked", resourceCulture)
                Return CType(obj,Boolean)
            End Get
        End Property
        
        Friend Shared ReadOnly Property tbCH4Volume_Locked() As Boolean
            Get
                Dim obj As Object = ResourceManager.GetObject("tbCH4Volume.Locked", resourceCulture)
                Return CType(obj,Boolean)
            End Get
        End Property
        
        Friend Shared ReadOnly Property tbCH5Volume_Locked() As Boolean
            Get
                Dim obj As Object = ResourceManager.GetObject("tbCH5Volume.Locked", resourceCulture)
                Return CType(obj,Boolean)
            End Get
        End Property
        
        Friend Shared ReadOnly Property tbCH6Volume_Locked() As Boolean
            Get
                Dim obj As Object = ResourceManager.GetObject("tbCH6Volume.Locked", resourceCulture)
                Return CType(obj,Boolean)
            End Get
        End Property
        
        Friend Shared ReadOnly Property tbCH7Volume_Locked() As Boolean
            Get
                Dim obj As Object = ResourceManager.GetObject("tbCH7Volume.Locked", resourceCulture)
                Return CType(obj,Boolean)
            End Get
        End Property
        
        Friend Shared ReadOnly Property tbCH8Volume_Locked() As Boolean
            Get
                Dim obj As Object = ResourceManager.GetObject("tbCH8Volume.Locked", resourceCulture)
                Return CType(obj,Boolean)
            End Get
        End Property
        
        Friend Shared ReadOnly Property tbCH9Volume_Locked() As Boolean
            Get
                Dim obj As Object = ResourceManager.GetObject("tbCH9Volume.Locked", resourceCulture)
                Return CType(obj,Boolean)
            End Get
        End Property
        
        Friend Shared ReadOnly Property TextBoxSample1Name_Locked() As Boolean
            Get
                Dim obj As Object = ResourceManager.GetObject("TextBoxSample1Name.Locked", resourceCulture)
                Return CType(obj,Boolean)
            End Get
        End Property
        
        Friend Shared ReadOnly Property TextBoxSample2Name_Locked() As Boolean
            Get
                Dim obj As Object = ResourceManager.GetObject("TextBoxSample2Name.Locked", resourceCulture)
                Return CType(obj,Boolean)
            End Get
        End Property
        
        Friend Shared ReadOnly Property TextBoxSample3Name_Locked() As Boolean
            Get
                Dim obj As Object = ResourceManager.GetObject("TextBoxSample3Name.Locked", resourceCulture)
                Return CType(obj,Boolean)
            End Get
        End Property
        
        Friend Shared ReadOnly Property TextBoxSample4Name_Locked() As Boolean
            Get
                Dim obj As Object = ResourceManager.GetObject("TextBoxSample4Name.Locked", resourceCulture)
                Return CType(obj,Boolean)
            End Get
        End Property
        
        Friend Shared ReadOnly Property TextBoxSample5Name_Locked() As Boolean
            Get
                Dim obj As Object = ResourceManager.GetObject("TextBoxSample5Name.Locked", resourceCulture)
                Return CType(obj,Boolean)
            End Get
        End Property
        
        Friend Shared ReadOnly Property TextBoxSample6Name_Locked() As Boolean
            Get
                Dim obj As Object = ResourceManager.GetObject("TextBoxSample6Name.Locked", resourceCulture)
                Return CType(obj,Boolean)
            End Get
        End Property
        
        Friend Shared ReadOnly Property TextBoxSample7Name_Locked() As Boolean
            Get
                Dim obj As Object = ResourceManager.GetObject("TextBoxSample7Name.Locked", resourceCulture)
                Return CType(obj,Boolean)
            End Get
        End Property
        
        Friend Shared ReadOnly Property TextBoxSample8Name_Locked() As Boolean
            Get
                Dim obj As Object = ResourceManager.GetObject("TextBoxSample8Name.Locked", resourceCulture)
                Return CType(obj,Boolean)
            End Get
        End Property
        
        Friend Shared ReadOnly Property TextBoxSample9Name_Locked() As Boolean
            Get
                Dim obj As Object = ResourceManager.GetObject("TextBoxSample9Name.Locked", resourceCulture)
                Return CType(obj,Boolean)
            End Get
        End Property
    End Class
End Namespace
