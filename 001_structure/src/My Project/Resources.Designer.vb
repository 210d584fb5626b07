Namespace My.Resources
    ''' <summary>
    ''' The program's images. The original art is missing, so each is a blank placeholder of the
    ''' size it is shown at.
    ''' </summary>
    Friend Module Resources
        Private ReadOnly images As New Dictionary(Of String, Bitmap)

        Private Function Blank(ByVal name As String, ByVal width As Integer, ByVal height As Integer) As Bitmap
            If Not images.ContainsKey(name) Then
                images(name) = New Bitmap(width, height)
                Using g As Graphics = Graphics.FromImage(images(name))
                    g.Clear(SystemColors.Control)
                End Using
            End If
            Return images(name)
        End Function

        Friend ReadOnly Property b1() As Bitmap
            Get
                Return Blank("b1", 200, 60)
            End Get
        End Property

        Friend ReadOnly Property b2() As Bitmap
            Get
                Return Blank("b2", 200, 60)
            End Get
        End Property

        Friend ReadOnly Property main_1() As Bitmap
            Get
                Return Blank("main_1", 800, 600)
            End Get
        End Property

        Friend ReadOnly Property LOGO2() As Bitmap
            Get
                Return Blank("LOGO2", 200, 100)
            End Get
        End Property

        Friend ReadOnly Property About_icon32() As Bitmap
            Get
                Return Blank("About_icon32", 32, 32)
            End Get
        End Property

        Friend ReadOnly Property row_add() As Bitmap
            Get
                Return Blank("row_add", 16, 16)
            End Get
        End Property

        Friend ReadOnly Property row_remove() As Bitmap
            Get
                Return Blank("row_remove", 16, 16)
            End Get
        End Property

        Friend ReadOnly Property col_add() As Bitmap
            Get
                Return Blank("col_add", 16, 16)
            End Get
        End Property

        Friend ReadOnly Property col_remove() As Bitmap
            Get
                Return Blank("col_remove", 16, 16)
            End Get
        End Property

        Friend ReadOnly Property Save_as_icon32() As Bitmap
            Get
                Return Blank("Save_as_icon32", 32, 32)
            End Get
        End Property

        Friend ReadOnly Property Open_Folder_Add_icon32() As Bitmap
            Get
                Return Blank("Open_Folder_Add_icon32", 32, 32)
            End Get
        End Property

        Friend ReadOnly Property save() As Bitmap
            Get
                Return Blank("save", 32, 32)
            End Get
        End Property

        Friend ReadOnly Property default32() As Bitmap
            Get
                Return Blank("default32", 32, 32)
            End Get
        End Property

        Friend ReadOnly Property situ11() As Bitmap
            Get
                Return Blank("situ11", 90, 252)
            End Get
        End Property
    End Module
End Namespace
