' MicroStation の自動化インターフェイス(MicroStationDGN)のスタンドイン。MicroStation 本体ではない。
' 図面を DXF テキスト(グループコードと値の行の組)として読み、拡張子は問わない。
' PD_LevelList が呼ぶメンバだけを持つ。
Namespace MicroStationDGN

    Public Enum MsdV7Action
        msdV7ActionAsk
    End Enum

    Public Class Application
        Private m_ActiveModel As ModelReference

        ''' <summary>
        ''' Visible is only stored in this stub, unlike MicroStation, where setting it shows or
        ''' hides the application window.
        ''' </summary>
        Public Property Visible As Boolean

        Public ReadOnly Property ActiveModelReference As ModelReference
            Get
                Return m_ActiveModel
            End Get
        End Property

        ''' <summary>図面を読み、アクティブな図面にする</summary>
        Public Function OpenDesignFile(ByVal fileName As String, ByVal [readOnly] As Boolean, ByVal v7Action As MsdV7Action) As DesignFile
            ' readOnly and v7Action are ignored in this stub, unlike MicroStation, which opens the
            ' file read-only when asked.
            m_ActiveModel = New ModelReference
            Call m_ActiveModel.Open(fileName)
            Return New DesignFile(m_ActiveModel)
        End Function

        Public Sub Quit()
            ' Quit only drops the active model here, unlike MicroStation, where it ends the
            ' application.
            m_ActiveModel = Nothing
        End Sub
    End Class

    Public Class DesignFile
        Private m_Model As ModelReference

        Friend Sub New(ByVal model As ModelReference)
            m_Model = model
        End Sub

        Public ReadOnly Property Levels As Levels
            Get
                Return m_Model.Levels
            End Get
        End Property
    End Class

    Public Class ModelReference
        Private m_Levels As New Levels
        Private m_Elements As New List(Of Element)
        Private m_Selected As New List(Of Element)

        Friend Sub Open(ByVal fileName As String)
            Dim lines() As String
            Dim section As String = ""
            Dim headerVar As String = ""
            Dim activeName As String = "0"
            Dim code As String
            Dim value As String
            Dim LEVEL As Level = Nothing
            Dim elm As Element = Nothing
            Dim i As Integer

            lines = IO.File.ReadAllLines(fileName)
            For i = 0 To lines.Length - 2 Step 2
                code = lines(i).Trim
                value = lines(i + 1).Trim

                If code = "0" Then
                    ' 新しいセクション・テーブル項目・要素の始まり
                    LEVEL = Nothing
                    elm = Nothing
                    If value = "ENDSEC" Then
                        section = ""
                    ElseIf section = "TABLES" And value = "LAYER" Then
                        LEVEL = New Level
                        LEVEL.Number = m_Levels.Count + 1
                        Call m_Levels.Add(LEVEL)
                    ElseIf section = "ENTITIES" Then
                        elm = New Element
                        Call m_Elements.Add(elm)
                    End If
                ElseIf code = "2" And section = "" Then
                    section = value
                ElseIf code = "9" Then
                    headerVar = value
                ElseIf section = "HEADER" And headerVar = "$CLAYER" And code = "8" Then
                    activeName = value
                ElseIf elm IsNot Nothing And code = "8" Then
                    elm.LevelName = value
                ElseIf LEVEL IsNot Nothing Then
                    Select Case code
                        Case "2" : LEVEL.Name = value
                        Case "62"
                            ' Display state here comes from the sign of the DXF colour, negative
                            ' meaning the layer is off, not from a MicroStation level setting.
                            LEVEL.ElementColor = Math.Abs(CInt(value))
                            LEVEL.IsDisplayed = (CInt(value) >= 0)
                        Case "6" : LEVEL.ElementLineStyle.Name = value
                        Case "370" : LEVEL.ElementLineWeight = CInt(value)
                        Case "70"
                            LEVEL.IsFrozen = (CInt(value) And 1) <> 0
                            LEVEL.IsLocked = (CInt(value) And 4) <> 0
                            LEVEL.IsFromLevelLibrary = (CInt(value) And 16) <> 0
                        Case "290" : LEVEL.Plot = (value <> "0")
                        Case "1000" : LEVEL.Description = value
                    End Select
                End If
            Next

            For Each LEVEL In m_Levels
                LEVEL.IsActive = (LEVEL.Name = activeName)
            Next
            ' 要素のあるレイヤが使用中
            For Each elm In m_Elements
                elm.Level = m_Levels.Item(elm.LevelName)
                If elm.Level IsNot Nothing Then elm.Level.IsInUse = True
            Next
        End Sub

        Public ReadOnly Property Levels As Levels
            Get
                Return m_Levels
            End Get
        End Property

        ''' <summary>条件に含まれるレイヤ上の要素</summary>
        Public Function Scan(ByVal criteria As ElementScanCriteria) As ElementEnumerator
            Return New ElementEnumerator(m_Elements.FindAll(Function(elm) criteria.Includes(elm.Level)))
        End Function

        Public Sub SelectElement(ByVal element As Element, ByVal displayAsSelected As Boolean)
            ' displayAsSelected is ignored in this stub, unlike MicroStation, where it controls
            ' whether the element is drawn highlighted.
            Call m_Selected.Add(element)
        End Sub

        Public Function GetSelectedElements() As ElementEnumerator
            Return New ElementEnumerator(New List(Of Element)(m_Selected))
        End Function
    End Class

    ''' <summary>参照図面。作るのは MicroStation だけ</summary>
    Public Class Attachment
        Inherits ModelReference
    End Class

    Public Class Levels
        Inherits List(Of Level)

        Default Public Overloads ReadOnly Property Item(ByVal name As String) As Level
            Get
                Return Find(Function(LEVEL) LEVEL.Name = name)
            End Get
        End Property
    End Class

    Public Class LineStyle
        Public Property Name As String = ""
    End Class

    Public Class Level
        Public Property Number As Integer
        Public Property Name As String = ""
        Public Property ElementColor As Integer
        Public Property ElementLineStyle As New LineStyle
        Public Property ElementLineWeight As Integer
        Public Property IsInUse As Boolean
        Public Property Plot As Boolean = True
        Public Property IsFrozen As Boolean
        Public Property IsLocked As Boolean
        Public Property IsDisplayed As Boolean = True
        Public Property IsFromLevelLibrary As Boolean
        Public Property Description As String = ""
        Public Property IsActive As Boolean
    End Class

    Public Class Element
        Public Property Level As Level
        Friend LevelName As String = "0"
    End Class

    Public Class ElementScanCriteria
        Private m_AllLevels As Boolean = True
        Private m_Levels As New List(Of Level)

        Public Sub ExcludeAllLevels()
            m_AllLevels = False
            Call m_Levels.Clear()
        End Sub

        Public Sub IncludeLevel(ByVal level As Level)
            Call m_Levels.Add(level)
        End Sub

        Friend Function Includes(ByVal level As Level) As Boolean
            Return m_AllLevels Or m_Levels.Contains(level)
        End Function
    End Class

    Public Class ElementEnumerator
        Private m_Elements As List(Of Element)
        Private m_Index As Integer = -1

        Friend Sub New(ByVal elements As List(Of Element))
            m_Elements = elements
        End Sub

        Public Function MoveNext() As Boolean
            m_Index += 1
            Return m_Index < m_Elements.Count
        End Function

        Public ReadOnly Property Current As Element
            Get
                Return m_Elements(m_Index)
            End Get
        End Property
    End Class

End Namespace
