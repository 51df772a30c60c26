Imports System

Namespace Welravia.EntityObjects
''' <summary>
''' Clase contenedora de la informacion del producto Welravia
''' </summary>
''' <remarks></remarks>
Public Class CLS_ProductInfo

    ''' <summary>
    ''' Constants are compiled into every assembly that reads them, so after changing ProductVersion
    ''' any referencing assembly must be rebuilt to see the new value.
    ''' </summary>
    Public Const ProductVersion As String = "5.2.0.7"
    Public Const Field_Id As String = "Id"
    Public Const Field_WelraviaVersion As String = "WelraviaVersion"

    ''' <summary>
    ''' Identificador del registro
    ''' </summary>
    Private m_Id As Long
    ''' <summary>
    ''' Versión del producto
    ''' </summary>
    Private m_WelraviaVersion As String = ""
    ''' <summary>
    '''  Identificador del registro que se recupera de la base de datos.
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property Id() As Long
        Get
            Return m_Id
        End Get
        Set(ByVal value As Long)
            m_Id = value
        End Set
    End Property
    ''' <summary>
    ''' Contiene la versión del producto
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property WelraviaVersion() As String
        Get
            Return m_WelraviaVersion
        End Get
        Set(ByVal value As String)
            m_WelraviaVersion = value
        End Set
    End Property
    ''' <summary>
    ''' Inicializa los valores de los campos de la entidad.
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub New()
        ' A new instance carries the running build's version. A value read from the WelraviaVersion
        ' column must be assigned after construction to replace it.
        Me.m_WelraviaVersion = ProductVersion
    End Sub

End Class
End Namespace
