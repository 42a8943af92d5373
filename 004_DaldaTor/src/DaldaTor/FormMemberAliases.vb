' Form members that 004's modules call under other names: each is the form's own control or field that does that job (read from the callers and the form's layout and code).
Namespace DaldaTor
    Partial Class frmContourParcelCut
        Friend ReadOnly Property fe As List(Of Integer)
            Get
                Return ContourPoints
            End Get
        End Property
        Friend ReadOnly Property fd As Parcel
            Get
                Return Parcel
            End Get
        End Property
        Friend ReadOnly Property CloseImage As CheckBox
            Get
                Return CheckBox1
            End Get
        End Property
        Friend ReadOnly Property BatchBuildActivity As TextBox
            Get
                Return TextBox1
            End Get
        End Property
        Friend ReadOnly Property OrderFunction As TextBox
            Get
                Return txtAngleParall
            End Get
        End Property
        Friend ReadOnly Property DeployLine As TextBox
            Get
                Return txtAngle2
            End Get
        End Property
        Friend ReadOnly Property ClonePage As TextBox
            Get
                Return txtDistance
            End Get
        End Property
        Friend ReadOnly Property PublishEditor As TextBox
            Get
                Return txtXmlArea
            End Get
        End Property
    End Class
    Partial Class frmSelectContourAreaUpdate
        Friend ReadOnly Property gw As Parcel
            Get
                Return CurParcel
            End Get
        End Property
        Friend ReadOnly Property gz As List(Of Integer)
            Get
                Return selectedIndices
            End Get
        End Property
        Friend ReadOnly Property ha As Boolean
            Get
                Return ValidRange
            End Get
        End Property
        Friend ReadOnly Property gv As Boolean
            Get
                Return ApplyAngulo
            End Get
        End Property
        Friend ReadOnly Property gu As Double
            Get
                Return Angulo
            End Get
        End Property
        Friend ReadOnly Property BatchBuildCommand As TextBox
            Get
                Return txtXmlArea
            End Get
        End Property
    End Class
End Namespace
Namespace DaldaTor
    Partial Class XmlGalrivanParameter1
        Friend Function BatchBuildCommand() As Teigha.DatabaseServices.ObjectId
            Return GetDigitObjectId()
        End Function
        Friend Sub BatchBuildCommand(ByVal ID As Teigha.DatabaseServices.ObjectId)
            SetDigitObjectId(ID)
        End Sub
    End Class
End Namespace
