' Creates new ASP.pharmacystore_purchaseclaim_aspx page objects through one shared method.
Option Strict Off
Option Explicit On

Imports System
Imports System.Web
Imports System.Web.Caching
Imports System.Web.UI

Namespace __ASP
    Friend Class FastObjectFactory_app_web_purchaseclaim_aspx_90240c59
        ''' <summary>
        ''' Private, so outside code cannot instantiate the class and must call the shared factory
        ''' method instead.
        ''' </summary>
        Private Sub New()
            MyBase.New
        End Sub

        ''' <summary>
        ''' Each call returns a fresh page instance typed as Object.
        ''' </summary>
        Public Shared Function Create_ASP_pharmacystore_purchaseclaim_aspx() As Object
            Return New ASP.pharmacystore_purchaseclaim_aspx
        End Function
    End Class
End Namespace
