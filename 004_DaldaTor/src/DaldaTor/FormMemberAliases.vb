' Form members that 004's modules call under other names: each is the form's own control or field that does that job (read from the callers and the form's layout and code).
Namespace DaldaTor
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
