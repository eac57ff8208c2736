Option Strict On
Option Explicit On

Imports System

Namespace My.Resources
    
    '''<summary>
    '''  Classe di risorse fortemente tipizzata per la ricerca di stringhe localizzate e così via.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "2.0.0.0"),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute(),  _
     Global.Microsoft.VisualBasic.HideModuleNameAttribute()>  _
    Friend Module Resources
        
        Private resourceMan As Global.System.Resources.ResourceManager
        
        Private resourceCulture As Global.System.Globalization.CultureInfo
        
        '''<summary>
        '''  Restituisce l'istanza di ResourceManager nella cache utilizzata da questa classe.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("ZenreLin.Resources", GetType(Resources).Assembly)
                    resourceMan = temp
                End If
                Return resourceMan
            End Get
        End Property
        
        '''<summary>
        '''  Esegue l'override della proprietà CurrentUICulture del thread corrente per tutte le
        '''  ricerche di risorse eseguite utilizzando questa classe di risorse fortemente tipizzata.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Friend Property Culture() As Global.System.Globalization.CultureInfo
            Get
                Return resourceCulture
            End Get
            Set(ByVal value As Global.System.Globalization.CultureInfo)
                resourceCulture = value
            End Set
        End Property
        
        '''<summary>
        '''  Cerca una stringa localizzata simile a &lt;?xml version=&quot;1.0&quot; encoding=&quot;utf-8&quot;?&gt;
        '''&lt;xs:schema id=&quot;Schema&quot;
        '''    targetNamespace=&quot;http://tempuri.org/Schema.xsd&quot;
        '''    xmlns:mstns=&quot;http://tempuri.org/Schema.xsd&quot;
        '''    xmlns=&quot;http://tempuri.org/Schema.xsd&quot;
        '''    xmlns:xs=&quot;http://www.w3.org/2001/XMLSchema&quot;
        '''    xmlns:msdata=&quot;urn:schemas-microsoft-com:xml-msdata&quot;
        '''    attributeFormDefault=&quot;qualified&quot;
        '''    elementFormDefault=&quot;qualified&quot;&gt;
        '''  &lt;xs:annotation&gt;
        '''    &lt;xs:appinfo source=&quot;urn:schemas-microsoft-com:xml-msdatasource&quot;&gt;
        '''      &lt;DataSource DefaultConnectionIndex=&quot;0&quot; FunctionsComponentName=&quot;QueriesTableAdapter&quot; Modifier=&quot;AutoLayout, AnsiClass, Class, Public&quot; SchemaSerializationMode=&quot;IncludeSchema&quot; xmlns=&quot;urn:schemas-microsoft-com:xml-ms [rest of string was truncated]&quot;;.
        '''</summary>
        Friend ReadOnly Property Schema() As String
            Get
                Return ResourceManager.GetString("Schema", resourceCulture)
            End Get
        End Property
    End Module
End Namespace
