' 代替: 帳票エンジン DataDynamics.ActiveReports の簡易な代替（描画エンジン本体ではない）。
' 埋込みレイアウトからセクションとコントロールを作り、Run で各セクションを
' 表示中コントロールの文字列（上の行から、左から順、タブ区切り）１行として Document に出す。
Imports System.Xml

Namespace DataDynamics.ActiveReports

    Public Enum SummaryRunning
        None
        Group
        All
    End Enum

    Public Class ARControl
        Public Name As String
        Public DataField As String
        Public Text As String = ""
        Public Visible As Boolean = True
        Public Left As Single
        Friend Top As Single
    End Class

    Public Class Label
        Inherits ARControl
    End Class

    Public Class TextBox
        Inherits ARControl
        ''' <summary>
        ''' In this stub SummaryRunning is stored but Run never computes any summary from it, unlike
        ''' ActiveReports, where text boxes accumulate running summaries.
        ''' </summary>
        Public SummaryRunning As SummaryRunning
    End Class

    Public Class Line
        Inherits ARControl
    End Class

    Public Class Section
        Public Name As String
        Public DataField As String
        Public Visible As Boolean = True
        Public BackColor As Color
        Public ReadOnly Controls As New List(Of ARControl)
        Friend mlstBookmark As New List(Of String)
        Public Event Format(ByVal sender As Object, ByVal e As EventArgs)

        Friend Sub subFormat処理()
            RaiseEvent Format(Me, EventArgs.Empty)
        End Sub
    End Class

    Public Class PageHeader
        Inherits Section
    End Class

    Public Class GroupHeader
        Inherits Section
    End Class

    Public Class Detail
        Inherits Section

        Public Sub AddBookmark(ByVal strLabel As String)
            mlstBookmark.Add(strLabel)
        End Sub
    End Class

    Public Class GroupFooter
        Inherits Section
    End Class

    Public Class PageFooter
        Inherits Section
    End Class

    Public Class Field
        Public Value As Object
    End Class

    Public Class FieldCollection
        Inherits Dictionary(Of String, Field)

        Public Overloads Sub Add(ByVal strName As String)
            Me(strName) = New Field
        End Sub
    End Class

    Public Class Document
        Public ReadOnly Lines As New List(Of String)
        Public ReadOnly Bookmarks As New List(Of String)
    End Class

    Public Class ActiveReport
        Public ReadOnly Fields As New FieldCollection
        Public ReadOnly Sections As New Dictionary(Of String, Section)
        Public Document As New Document
        Public Event DataInitialize(ByVal sender As Object, ByVal e As EventArgs)
        Public Event FetchData(ByVal sender As Object, ByVal eArgs As FetchEventArgs)

        Public Class FetchEventArgs
            Inherits EventArgs
            Public EOF As Boolean
        End Class

        'レイアウト（埋込みリソース）からセクションとコントロールを作成
        Public Sub LoadLayout(ByVal typReport As Type, ByVal strResource As String)
            Dim xmlDoc As New XmlDocument
            Using objStream = typReport.Assembly.GetManifestResourceStream(strResource)
                If objStream Is Nothing Then
                    Throw New ArgumentException("レイアウトがありません: " & strResource)
                End If
                xmlDoc.Load(objStream)
            End Using
            Sections.Clear()
            For Each xmlSec As XmlElement In xmlDoc.DocumentElement.SelectNodes("Section")
                Dim secNew As Section = Activator.CreateInstance(Type.GetType(GetType(Section).Namespace & "." & xmlSec.GetAttribute("Type")))
                secNew.Name = xmlSec.GetAttribute("Name")
                secNew.DataField = xmlSec.GetAttribute("DataField")
                For Each xmlCtl As XmlElement In xmlSec.SelectNodes("Control")
                    Dim ctlNew As ARControl = Activator.CreateInstance(Type.GetType(GetType(Section).Namespace & "." & xmlCtl.GetAttribute("Type")))
                    ctlNew.Name = xmlCtl.GetAttribute("Name")
                    ctlNew.DataField = xmlCtl.GetAttribute("DataField")
                    ctlNew.Text = xmlCtl.GetAttribute("Text")
                    ctlNew.Visible = xmlCtl.GetAttribute("Visible") <> "0"
                    ctlNew.Left = Val(xmlCtl.GetAttribute("Left"))
                    ctlNew.Top = Val(xmlCtl.GetAttribute("Top"))
                    secNew.Controls.Add(ctlNew)
                Next
                Sections.Add(secNew.Name, secNew)
            Next
        End Sub

        '帳票の作成
        Public Sub Run()
            Dim blnFirst As Boolean = True
            Dim objGroup As Object = Nothing
            ' Only the first GroupHeader found drives grouping in this stub, so there is a single
            ' level, unlike ActiveReports, which nests several group headers.
            Dim secGroup As Section = Sections.Values.FirstOrDefault(Function(s) TypeOf s Is GroupHeader)
            Document = New Document
            RaiseEvent DataInitialize(Me, EventArgs.Empty)
            ' The page header is printed once before the data and the page footer once after it in
            ' this stub, unlike ActiveReports, which prints them on every page.
            Call sub印字処理(GetType(PageHeader))
            Do
                Dim eArgs As New FetchEventArgs
                RaiseEvent FetchData(Me, eArgs)
                If eArgs.EOF Then
                    Exit Do
                End If
                If secGroup IsNot Nothing AndAlso (blnFirst OrElse Not Equals(Fields(secGroup.DataField).Value, objGroup)) Then
                    If Not blnFirst Then
                        Call sub印字処理(GetType(GroupFooter))
                    End If
                    objGroup = Fields(secGroup.DataField).Value
                    Call sub印字処理(GetType(GroupHeader))
                End If
                Call sub印字処理(GetType(Detail))
                blnFirst = False
            Loop
            If Not blnFirst Then
                Call sub印字処理(GetType(GroupFooter))
            End If
            Call sub印字処理(GetType(PageFooter))
        End Sub

        'セクションの印字（項目値の設定、Format、１行出力）
        Private Sub sub印字処理(ByVal typSection As Type)
            For Each secPrint As Section In Sections.Values
                If secPrint.GetType() IsNot typSection Then
                    Continue For
                End If
                For Each ctlBound As ARControl In secPrint.Controls
                    If ctlBound.DataField <> "" AndAlso Fields.ContainsKey(ctlBound.DataField) Then
                        ctlBound.Text = CStr(Fields(ctlBound.DataField).Value)
                    End If
                Next
                secPrint.mlstBookmark.Clear()
                secPrint.subFormat処理()
                Document.Bookmarks.AddRange(secPrint.mlstBookmark)
                If secPrint.Visible Then
                    Dim lstText As New List(Of ARControl)
                    For Each ctlText As ARControl In secPrint.Controls
                        If ctlText.Visible AndAlso Not TypeOf ctlText Is Line Then
                            lstText.Add(ctlText)
                        End If
                    Next
                    ' Each printed section becomes one tab-separated text line of its visible
                    ' non-line controls in this stub, unlike ActiveReports, which draws controls
                    ' at their positions on rendered pages.
                    Document.Lines.Add(String.Join(vbTab, lstText.OrderBy(Function(c) c.Top).ThenBy(Function(c) c.Left).Select(Function(c) c.Text)))
                End If
            Next
        End Sub
    End Class

    '帳票の表示（読取専用、固定幅フォント、スクロール）
    Public Class Viewer
        Inherits System.Windows.Forms.TextBox

        Public Sub New()
            Me.Multiline = True
            Me.ReadOnly = True
            Me.WordWrap = False
            Me.ScrollBars = ScrollBars.Both
            Me.Font = New Font(FontFamily.GenericMonospace, 10)
        End Sub

        Protected Overrides Sub OnGotFocus(ByVal e As EventArgs)
            MyBase.OnGotFocus(e)
            Me.Select(0, 0)
        End Sub

        Public WriteOnly Property Document As Document
            Set(ByVal value As Document)
                Me.Text = String.Join(vbCrLf, value.Lines)
            End Set
        End Property
    End Class

End Namespace
