Option Strict On
Option Explicit On

Imports System.Reflection

Public Class AssemblyInfo
    ' Get version information and other assembly information

    ' This variable stores short version information
    Private strVersion As String = "1.0.0.0"

    ' GetType(frmMain) gives us a System.Type from which we get the
    ' assembly that frmMain is defined in
    Private myType As Type = GetType(frmMain)

    Public ReadOnly Property AsmName() As String
        Get
            Return myType.Assembly.GetName().Name.ToString
        End Get
    End Property

    Public ReadOnly Property AsmFullName() As String
        Get
            Return myType.Assembly.GetName().FullName.ToString
        End Get
    End Property

    Public ReadOnly Property CodeBase() As String
        Get
            Return myType.Assembly.CodeBase
        End Get
    End Property

    Public ReadOnly Property Company() As String
        Get
            Dim attType As Type = GetType(AssemblyCompanyAttribute)
            Dim attributes As Object() = myType.Assembly.GetCustomAttributes(attType, False)
            Dim myCompanyAttr As AssemblyCompanyAttribute = CType(attributes(0), AssemblyCompanyAttribute)
            Return myCompanyAttr.Company
        End Get
    End Property

    Public ReadOnly Property Copyright() As String
        Get
            Dim attType As Type = GetType(AssemblyCopyrightAttribute)
            Dim attributes As Object() = myType.Assembly.GetCustomAttributes(attType, False)
            Dim myCopyrightAttr As AssemblyCopyrightAttribute = CType(attributes(0), AssemblyCopyrightAttribute)
            Return myCopyrightAttr.Copyright
        End Get
    End Property

    Public ReadOnly Property Description() As String
        Get
            Dim attType As Type = GetType(AssemblyDescriptionAttribute)
            Dim attributes As Object() = myType.Assembly.GetCustomAttributes(attType, False)
            Dim myDescAttr As AssemblyDescriptionAttribute = CType(attributes(0), AssemblyDescriptionAttribute)
            Return myDescAttr.Description
        End Get
    End Property

    Public ReadOnly Property Product() As String
        Get
            Dim attType As Type = GetType(AssemblyProductAttribute)
            Dim attributes As Object() = myType.Assembly.GetCustomAttributes(attType, False)
            Dim myProdAttr As AssemblyProductAttribute = CType(attributes(0), AssemblyProductAttribute)
            Return myProdAttr.Product
        End Get
    End Property

    Public ReadOnly Property Title() As String
        Get
            Dim attType As Type = GetType(AssemblyTitleAttribute)
            Dim attributes As Object() = myType.Assembly.GetCustomAttributes(attType, False)
            Dim myTitleAttr As AssemblyTitleAttribute = CType(attributes(0), AssemblyTitleAttribute)
            Return myTitleAttr.Title
        End Get
    End Property

    Public ReadOnly Property Version() As String
        Get
            Return strVersion
        End Get
    End Property

End Class
