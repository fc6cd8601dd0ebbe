Option Strict Off
Option Explicit On

Imports System
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace WASPLOADERSRV
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.1432")>  _
    Public Delegate Sub AddWaspFileCompletedEventHandler(ByVal sender As Object, ByVal e As AddWaspFileCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.1432")>  _
    Public Delegate Sub CreateFolderCompletedEventHandler(ByVal sender As Object, ByVal e As CreateFolderCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.1432")>  _
    Public Delegate Sub DeleteCompletedEventHandler(ByVal sender As Object, ByVal e As DeleteCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.1432")>  _
    Public Delegate Sub DeleteWaspThemeCompletedEventHandler(ByVal sender As Object, ByVal e As DeleteWaspThemeCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.1432")>  _
    Public Delegate Sub GetListTemplatesCompletedEventHandler(ByVal sender As Object, ByVal e As GetListTemplatesCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.1432")>  _
    Public Delegate Sub GetThemeListCompletedEventHandler(ByVal sender As Object, ByVal e As GetThemeListCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.1432")>  _
    Public Delegate Sub GetWaspFileInfoByPathCompletedEventHandler(ByVal sender As Object, ByVal e As GetWaspFileInfoByPathCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.1432")>  _
    Public Delegate Sub GetWaspFilebyIDCompletedEventHandler(ByVal sender As Object, ByVal e As GetWaspFilebyIDCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.1432")>  _
    Public Delegate Sub GetWaspSceneGraphCompletedEventHandler(ByVal sender As Object, ByVal e As GetWaspSceneGraphCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.1432")>  _
    Public Delegate Sub GetWaspThemeCompletedEventHandler(ByVal sender As Object, ByVal e As GetWaspThemeCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.1432")>  _
    Public Delegate Sub MoveCompletedEventHandler(ByVal sender As Object, ByVal e As MoveCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.1432")>  _
    Public Delegate Sub RenameCompletedEventHandler(ByVal sender As Object, ByVal e As RenameCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.1432")>  _
    Public Delegate Sub SaveAsCompletedEventHandler(ByVal sender As Object, ByVal e As SaveAsCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.1432")>  _
    Public Delegate Sub ThemeDeleteCompletedEventHandler(ByVal sender As Object, ByVal e As ThemeDeleteCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.1432")>  _
    Public Delegate Sub ThemeExistCompletedEventHandler(ByVal sender As Object, ByVal e As ThemeExistCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.1432")>  _
    Public Delegate Sub UndoDeleteCompletedEventHandler(ByVal sender As Object, ByVal e As UndoDeleteCompletedEventArgs)
    
End Namespace
