' Subclasses AxHost only to reach its protected shared conversions between System.Drawing images
' and OLE IPictureDisp objects. The constructor passes the class id string the base requires, and
' the two public shared functions just wrap GetIPictureFromPicture and GetPictureFromIPicture.
Option Strict On
Imports stdole
Imports System
Imports System.Windows.Forms
Imports Microsoft.Office.Interop

Namespace RenroVik
    Public Class ConvertImage
        Inherits AxHost

        Public Sub New()

            MyBase.New("59EE46BA-677D-4d20-BF10-8D8067CB8B33")


        End Sub

        ' Summary: Converts a System.Drawing.Image to an stdole.IPictureDisp object suitable for use with the System.Windows.Forms.AxHost.PictureToImage(System.Drawing.Image) method.
        Public Shared Function ImageToIPicture(ByVal Image As Drawing.Image) As IPictureDisp
            Return DirectCast(GetIPictureFromPicture(Image), IPictureDisp)
        End Function
        Public Shared Function IPictureToImage(ByVal picture As IPictureDisp) As Drawing.Image
            Return GetPictureFromIPicture(picture)
        End Function

    End Class
End Namespace
