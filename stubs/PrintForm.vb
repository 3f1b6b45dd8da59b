' Stand-in for the PowerPacks PrintForm component, which is not to be had here. It holds only the
' members that Form1 uses, and Print does the real work: it copies the form from the screen and
' prints that picture through a PrintDocument.
Imports System.Drawing
Imports System.Drawing.Printing

Namespace Global.Microsoft.VisualBasic.PowerPacks.Printing
    Public Class PrintForm
        Inherits System.ComponentModel.Component

        Public Property DocumentName As String
        Public Property Form As Form
        Public Property PrintAction As PrintAction
        Public Property PrinterSettings As PrinterSettings
        Public Property PrintFileName As String

        Public Sub New(ByVal container As System.ComponentModel.IContainer)
            container.Add(Me)
        End Sub

        ''' <summary>
        ''' Prints the form as it stands on screen on the printer of PrinterSettings, or on the
        ''' default printer where that is Nothing.
        ''' </summary>
        Public Sub Print()
            Dim bounds As Rectangle = Form.Bounds
            Using picture As New Bitmap(bounds.Width, bounds.Height), document As New PrintDocument()
                Using g As Graphics = Graphics.FromImage(picture)
                    g.CopyFromScreen(bounds.Location, Point.Empty, bounds.Size)
                End Using
                document.DocumentName = DocumentName
                If PrinterSettings IsNot Nothing Then document.PrinterSettings = PrinterSettings
                document.PrintController = New StandardPrintController()
                AddHandler document.PrintPage, Sub(sender, e) e.Graphics.DrawImage(picture, Point.Empty)
                document.Print()
            End Using
        End Sub
    End Class
End Namespace
