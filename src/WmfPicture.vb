Imports System.ComponentModel
Imports System.Drawing.Imaging
Imports System.IO
Public Class WmfPicture
    Inherits Control
    Private m_strImageResource As String
    Private m_mImageMetafile As Metafile


    <Category("Appearance")>
    <Description("The WMF resource name to display")>
    <Browsable(True)>
    <DefaultValue(GetType(String), Nothing)>
    <DesignerSerializationVisibility(DesignerSerializationVisibility.Visible)>
    Public Overloads Property ImageResource() As String
        Get
            Return m_strImageResource
        End Get
        Set
            ' Check if current value equals value and exit if true 
            If Object.Equals(m_strImageResource, Value) Then
                Return
            End If

            ' Store image resource identifier 
            m_strImageResource = Value

            ' Load meta file from resources or dispose of current meta-
            ' file if an invalid image resource is assigned
            If m_strImageResource IsNot Nothing Then
                ' The resource must be stored as a byte array. Any other type, or bytes that are
                ' not a valid metafile, throws, and the empty Catch swallows it.
                Try
                    ' Check if a resource manager is available
                    If My.Resources.Resources.ResourceManager IsNot Nothing Then
                        ' Get the resource as a byte array
                        Dim img As Byte() = CType(My.Resources.Resources.ResourceManager.GetObject(m_strImageResource), Byte())

                        ' GetObject returns Nothing for an unknown name, so nothing is loaded or
                        ' redrawn.
                        If img IsNot Nothing Then
                            ' Set meta-file and refresh the control
                            Using pStream As New MemoryStream(img)
                                Dim pNewMetafile As New Metafile(pStream)
                                If m_mImageMetafile IsNot Nothing Then
                                    m_mImageMetafile.Dispose()
                                End If
                                m_mImageMetafile = pNewMetafile
                            End Using
                            Invalidate()
                        End If
                    End If
                Catch
                End Try
            ElseIf m_mImageMetafile IsNot Nothing Then
                ' Set meta-file to nothing and refresh the control
                m_mImageMetafile.Dispose()
                m_mImageMetafile = Nothing
                Invalidate()
            End If
        End Set
    End Property

    Public Sub New()
        SetStyle(ControlStyles.AllPaintingInWmPaint, True)
        SetStyle(ControlStyles.Opaque, False)
        SetStyle(ControlStyles.OptimizedDoubleBuffer, True)
        ' The whole area is repainted on resize because the picture always fills the client area.
        SetStyle(ControlStyles.ResizeRedraw, True)
        SetStyle(ControlStyles.UserPaint, True)
    End Sub

    ''' <summary>
    ''' Left empty because OnPaint clears with BackColor itself, so skipping the separate erase pass
    ''' avoids flicker.
    ''' </summary>
    Protected Overrides Sub OnPaintBackground(pevent As PaintEventArgs)
    End Sub

    Protected Overrides Sub OnPaint(e As PaintEventArgs)
        If ClientSize.Width <= 0 OrElse ClientSize.Height <= 0 Then
            Return
        End If

        e.Graphics.Clear(BackColor)

        ' Check if image is available
        If m_mImageMetafile IsNot Nothing Then
            ' The picture is stretched without keeping its proportions. For example, a 200x100
            ' client area draws it 200x100.
            e.Graphics.DrawImage(m_mImageMetafile, New Rectangle(0, 0, ClientSize.Width, ClientSize.Height))
        End If
    End Sub
End Class
