Option Strict Off
Option Explicit On

Partial Public Class CARDDB_999DataSet
    Inherits Global.System.Data.DataSet
    
    Private table사용자등록및카드할당개별리스트 As 사용자등록및카드할당개별리스트DataTable
    
    Private table보유카드발급현황리스트 As 보유카드발급현황리스트DataTable
    
    Private table사용자별카드발급현황리스트 As 사용자별카드발급현황리스트DataTable
    
    Private table사용자지급종료일지정리스트 As 사용자지급종료일지정리스트DataTable
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
    Public Sub New()
        MyBase.New
        Me.BeginInit
        Me.InitClass
        Me.EndInit
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property 사용자등록및카드할당개별리스트() As 사용자등록및카드할당개별리스트DataTable
        Get
            Return Me.table사용자등록및카드할당개별리스트
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property 보유카드발급현황리스트() As 보유카드발급현황리스트DataTable
        Get
            Return Me.table보유카드발급현황리스트
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property 사용자별카드발급현황리스트() As 사용자별카드발급현황리스트DataTable
        Get
            Return Me.table사용자별카드발급현황리스트
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property 사용자지급종료일지정리스트() As 사용자지급종료일지정리스트DataTable
        Get
            Return Me.table사용자지급종료일지정리스트
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
    Private Sub InitClass()
        Me.DataSetName = "CARDDB_999DataSet"
        Me.Prefix = ""
        Me.Namespace = "http://tempuri.org/CARDDB_999DataSet.xsd"
        Me.EnforceConstraints = true
        Me.table사용자등록및카드할당개별리스트 = New 사용자등록및카드할당개별리스트DataTable()
        MyBase.Tables.Add(Me.table사용자등록및카드할당개별리스트)
        Me.table보유카드발급현황리스트 = New 보유카드발급현황리스트DataTable()
        MyBase.Tables.Add(Me.table보유카드발급현황리스트)
        Me.table사용자별카드발급현황리스트 = New 사용자별카드발급현황리스트DataTable()
        MyBase.Tables.Add(Me.table사용자별카드발급현황리스트)
        Me.table사용자지급종료일지정리스트 = New 사용자지급종료일지정리스트DataTable()
        MyBase.Tables.Add(Me.table사용자지급종료일지정리스트)
    End Sub
    
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
    Public Delegate Sub 사용자등록및카드할당개별리스트RowChangeEventHandler(ByVal sender As Object, ByVal e As 사용자등록및카드할당개별리스트RowChangeEvent)
    
    '''<summary>
    '''Represents the strongly named DataTable class.
    '''</summary>
    Partial Public Class 사용자등록및카드할당개별리스트DataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "사용자등록및카드할당개별리스트"
            Me.BeginInit
            Me.InitClass
            Me.EndInit
        End Sub
    End Class
    
    Partial Public Class 사용자등록및카드할당개별리스트DataTable
        Inherits Global.System.Data.TypedTableBase(Of 사용자등록및카드할당개별리스트Row)
        
        Private column현장코드 As Global.System.Data.DataColumn
        
        Private column현장명 As Global.System.Data.DataColumn
        
        Private column학년 As Global.System.Data.DataColumn
        
        Private column반 As Global.System.Data.DataColumn
        
        Private column번호 As Global.System.Data.DataColumn
        
        Private column사용자ID As Global.System.Data.DataColumn
        
        Private column사용자명 As Global.System.Data.DataColumn
        
        Private column전화 As Global.System.Data.DataColumn
        
        Private column카드번호 As Global.System.Data.DataColumn
        
        Private column발급상태코드 As Global.System.Data.DataColumn
        
        Private column발급상태 As Global.System.Data.DataColumn
        
        Private column사용자등록일 As Global.System.Data.DataColumn
        
        Private column카드지급일 As Global.System.Data.DataColumn
        
        Private column사용종료일 As Global.System.Data.DataColumn
        
        Private column잔여수량 As Global.System.Data.DataColumn
        
        Private columnRFID_KEY As Global.System.Data.DataColumn
        
        Public Event 사용자등록및카드할당개별리스트RowChanging As 사용자등록및카드할당개별리스트RowChangeEventHandler
        
        Public Event 사용자등록및카드할당개별리스트RowChanged As 사용자등록및카드할당개별리스트RowChangeEventHandler
        
        Public Event 사용자등록및카드할당개별리스트RowDeleting As 사용자등록및카드할당개별리스트RowChangeEventHandler
        
        Public Event 사용자등록및카드할당개별리스트RowDeleted As 사용자등록및카드할당개별리스트RowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Friend Sub InitVars()
            Me.column현장코드 = MyBase.Columns("현장코드")
            Me.column현장명 = MyBase.Columns("현장명")
            Me.column학년 = MyBase.Columns("학년")
            Me.column반 = MyBase.Columns("반")
            Me.column번호 = MyBase.Columns("번호")
            Me.column사용자ID = MyBase.Columns("사용자ID")
            Me.column사용자명 = MyBase.Columns("사용자명")
            Me.column전화 = MyBase.Columns("전화")
            Me.column카드번호 = MyBase.Columns("카드번호")
            Me.column발급상태코드 = MyBase.Columns("발급상태코드")
            Me.column발급상태 = MyBase.Columns("발급상태")
            Me.column사용자등록일 = MyBase.Columns("사용자등록일")
            Me.column카드지급일 = MyBase.Columns("카드지급일")
            Me.column사용종료일 = MyBase.Columns("사용종료일")
            Me.column잔여수량 = MyBase.Columns("잔여수량")
            Me.columnRFID_KEY = MyBase.Columns("RFID_KEY")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Private Sub InitClass()
            Me.column현장코드 = New Global.System.Data.DataColumn("현장코드", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.column현장코드)
            Me.column현장명 = New Global.System.Data.DataColumn("현장명", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.column현장명)
            Me.column학년 = New Global.System.Data.DataColumn("학년", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.column학년)
            Me.column반 = New Global.System.Data.DataColumn("반", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.column반)
            Me.column번호 = New Global.System.Data.DataColumn("번호", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.column번호)
            Me.column사용자ID = New Global.System.Data.DataColumn("사용자ID", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.column사용자ID)
            Me.column사용자명 = New Global.System.Data.DataColumn("사용자명", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.column사용자명)
            Me.column전화 = New Global.System.Data.DataColumn("전화", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.column전화)
            Me.column카드번호 = New Global.System.Data.DataColumn("카드번호", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.column카드번호)
            Me.column발급상태코드 = New Global.System.Data.DataColumn("발급상태코드", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.column발급상태코드)
            Me.column발급상태 = New Global.System.Data.DataColumn("발급상태", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.column발급상태)
            Me.column사용자등록일 = New Global.System.Data.DataColumn("사용자등록일", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.column사용자등록일)
            Me.column카드지급일 = New Global.System.Data.DataColumn("카드지급일", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.column카드지급일)
            Me.column사용종료일 = New Global.System.Data.DataColumn("사용종료일", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.column사용종료일)
            Me.column잔여수량 = New Global.System.Data.DataColumn("잔여수량", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.column잔여수량)
            Me.columnRFID_KEY = New Global.System.Data.DataColumn("RFID_KEY", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnRFID_KEY)
            Me.column현장코드.AutoIncrement = true
            Me.column현장코드.AutoIncrementSeed = -1
            Me.column현장코드.AutoIncrementStep = -1
            Me.column현장코드.ReadOnly = true
            Me.column현장명.MaxLength = 50
            Me.column학년.MaxLength = 10
            Me.column반.MaxLength = 10
            Me.column번호.MaxLength = 10
            Me.column사용자ID.AutoIncrement = true
            Me.column사용자ID.AutoIncrementSeed = -1
            Me.column사용자ID.AutoIncrementStep = -1
            Me.column사용자ID.AllowDBNull = false
            Me.column사용자ID.ReadOnly = true
            Me.column사용자명.AllowDBNull = false
            Me.column사용자명.MaxLength = 50
            Me.column전화.AllowDBNull = false
            Me.column전화.MaxLength = 50
            Me.column발급상태.ReadOnly = true
            Me.column발급상태.MaxLength = 8
            Me.columnRFID_KEY.MaxLength = 8
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Function New사용자등록및카드할당개별리스트Row() As 사용자등록및카드할당개별리스트Row
            Return CType(Me.NewRow,사용자등록및카드할당개별리스트Row)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New 사용자등록및카드할당개별리스트Row(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(사용자등록및카드할당개별리스트Row)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.사용자등록및카드할당개별리스트RowChangedEvent) Is Nothing) Then
                RaiseEvent 사용자등록및카드할당개별리스트RowChanged(Me, New 사용자등록및카드할당개별리스트RowChangeEvent(CType(e.Row,사용자등록및카드할당개별리스트Row), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.사용자등록및카드할당개별리스트RowChangingEvent) Is Nothing) Then
                RaiseEvent 사용자등록및카드할당개별리스트RowChanging(Me, New 사용자등록및카드할당개별리스트RowChangeEvent(CType(e.Row,사용자등록및카드할당개별리스트Row), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.사용자등록및카드할당개별리스트RowDeletedEvent) Is Nothing) Then
                RaiseEvent 사용자등록및카드할당개별리스트RowDeleted(Me, New 사용자등록및카드할당개별리스트RowChangeEvent(CType(e.Row,사용자등록및카드할당개별리스트Row), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.사용자등록및카드할당개별리스트RowDeletingEvent) Is Nothing) Then
                RaiseEvent 사용자등록및카드할당개별리스트RowDeleting(Me, New 사용자등록및카드할당개별리스트RowChangeEvent(CType(e.Row,사용자등록및카드할당개별리스트Row), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Sub Remove사용자등록및카드할당개별리스트Row(ByVal row As 사용자등록및카드할당개별리스트Row)
            Me.Rows.Remove(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Shared Function GetTypedTableSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
            Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType()
            Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence()
            Dim ds As CARDDB_999DataSet = New CARDDB_999DataSet()
            Dim any1 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny()
            any1.Namespace = "http://www.w3.org/2001/XMLSchema"
            any1.MinOccurs = New Decimal(0)
            any1.MaxOccurs = Decimal.MaxValue
            any1.ProcessContents = Global.System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any1)
            Dim any2 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny()
            any2.Namespace = "urn:schemas-microsoft-com:xml-diffgram-v1"
            any2.MinOccurs = New Decimal(1)
            any2.ProcessContents = Global.System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any2)
            Dim attribute1 As Global.System.Xml.Schema.XmlSchemaAttribute = New Global.System.Xml.Schema.XmlSchemaAttribute()
            attribute1.Name = "namespace"
            attribute1.FixedValue = ds.Namespace
            type.Attributes.Add(attribute1)
            Dim attribute2 As Global.System.Xml.Schema.XmlSchemaAttribute = New Global.System.Xml.Schema.XmlSchemaAttribute()
            attribute2.Name = "tableTypeName"
            attribute2.FixedValue = "사용자등록및카드할당개별리스트DataTable"
            type.Attributes.Add(attribute2)
            type.Particle = sequence
            Dim dsSchema As Global.System.Xml.Schema.XmlSchema = ds.GetSchemaSerializable
            If xs.Contains(dsSchema.TargetNamespace) Then
                Dim s1 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream()
                Dim s2 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream()
                Try 
                    Dim schema As Global.System.Xml.Schema.XmlSchema = Nothing
                    dsSchema.Write(s1)
                    Dim schemas As Global.System.Collections.IEnumerator = xs.Schemas(dsSchema.TargetNamespace).GetEnumerator
                    Do While schemas.MoveNext
                        schema = CType(schemas.Current,Global.System.Xml.Schema.XmlSchema)
                        s2.SetLength(0)
                        schema.Write(s2)
                        If (s1.Length = s2.Length) Then
                            s1.Position = 0
                            s2.Position = 0
                            
                            Do While ((s1.Position <> s1.Length)  _
                                        AndAlso (s1.ReadByte = s2.ReadByte))
                                
                                
                            Loop
                            If (s1.Position = s1.Length) Then
                                Return type
                            End If
                        End If
                        
                    Loop
                Finally
                    If (Not (s1) Is Nothing) Then
                        s1.Close
                    End If
                    If (Not (s2) Is Nothing) Then
                        s2.Close
                    End If
                End Try
            End If
            xs.Add(dsSchema)
            Return type
        End Function
    End Class
    
    '''<summary>
    '''Represents the strongly named DataTable class.
    '''</summary>
    Partial Public Class 보유카드발급현황리스트DataTable
        Inherits Global.System.Data.TypedTableBase(Of 보유카드발급현황리스트Row)
        
        Private column카드번호 As Global.System.Data.DataColumn
        
        Private column현장명 As Global.System.Data.DataColumn
        
        Private column카드상태 As Global.System.Data.DataColumn
        
        Private column사용자정보 As Global.System.Data.DataColumn
        
        Private column사용자명 As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "보유카드발급현황리스트"
            Me.BeginInit
            Me.InitClass
            Me.EndInit
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public ReadOnly Property 카드번호Column() As Global.System.Data.DataColumn
            Get
                Return Me.column카드번호
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public ReadOnly Property 현장명Column() As Global.System.Data.DataColumn
            Get
                Return Me.column현장명
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public ReadOnly Property 카드상태Column() As Global.System.Data.DataColumn
            Get
                Return Me.column카드상태
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public ReadOnly Property 사용자정보Column() As Global.System.Data.DataColumn
            Get
                Return Me.column사용자정보
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public ReadOnly Property 사용자명Column() As Global.System.Data.DataColumn
            Get
                Return Me.column사용자명
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Private Sub InitClass()
            Me.column카드번호 = New Global.System.Data.DataColumn("카드번호", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.column카드번호)
            Me.column현장명 = New Global.System.Data.DataColumn("현장명", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.column현장명)
            Me.column카드상태 = New Global.System.Data.DataColumn("카드상태", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.column카드상태)
            Me.column사용자정보 = New Global.System.Data.DataColumn("사용자정보", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.column사용자정보)
            Me.column사용자명 = New Global.System.Data.DataColumn("사용자명", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.column사용자명)
            Me.column카드번호.AllowDBNull = false
            Me.column현장명.MaxLength = 50
            Me.column카드상태.ReadOnly = true
            Me.column카드상태.MaxLength = 8
            Me.column사용자정보.MaxLength = 50
            Me.column사용자명.MaxLength = 50
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New 보유카드발급현황리스트Row(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(보유카드발급현황리스트Row)
        End Function
    End Class
    
    '''<summary>
    '''Represents the strongly named DataTable class.
    '''</summary>
    Partial Public Class 사용자별카드발급현황리스트DataTable
        Inherits Global.System.Data.TypedTableBase(Of 사용자별카드발급현황리스트Row)
        
        Private column현장명 As Global.System.Data.DataColumn
        
        Private column학년 As Global.System.Data.DataColumn
        
        Private column반 As Global.System.Data.DataColumn
        
        Private column사용자명 As Global.System.Data.DataColumn
        
        Private column전화 As Global.System.Data.DataColumn
        
        Private column카드번호 As Global.System.Data.DataColumn
        
        Private column발급상태 As Global.System.Data.DataColumn
        
        Private column사용종료일 As Global.System.Data.DataColumn
        
        Private column사용자등록일 As Global.System.Data.DataColumn
        
        Private column카드지급일 As Global.System.Data.DataColumn
        
        Private columnUSER_ID As Global.System.Data.DataColumn
        
        Private column번호 As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "사용자별카드발급현황리스트"
            Me.BeginInit
            Me.InitClass
            Me.EndInit
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public ReadOnly Property 현장명Column() As Global.System.Data.DataColumn
            Get
                Return Me.column현장명
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public ReadOnly Property 학년Column() As Global.System.Data.DataColumn
            Get
                Return Me.column학년
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public ReadOnly Property 반Column() As Global.System.Data.DataColumn
            Get
                Return Me.column반
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public ReadOnly Property 사용자명Column() As Global.System.Data.DataColumn
            Get
                Return Me.column사용자명
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public ReadOnly Property 전화Column() As Global.System.Data.DataColumn
            Get
                Return Me.column전화
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public ReadOnly Property 카드번호Column() As Global.System.Data.DataColumn
            Get
                Return Me.column카드번호
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public ReadOnly Property 발급상태Column() As Global.System.Data.DataColumn
            Get
                Return Me.column발급상태
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public ReadOnly Property 사용종료일Column() As Global.System.Data.DataColumn
            Get
                Return Me.column사용종료일
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public ReadOnly Property 사용자등록일Column() As Global.System.Data.DataColumn
            Get
                Return Me.column사용자등록일
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public ReadOnly Property 카드지급일Column() As Global.System.Data.DataColumn
            Get
                Return Me.column카드지급일
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public ReadOnly Property USER_IDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnUSER_ID
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public ReadOnly Property 번호Column() As Global.System.Data.DataColumn
            Get
                Return Me.column번호
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Private Sub InitClass()
            Me.column현장명 = New Global.System.Data.DataColumn("현장명", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.column현장명)
            Me.column학년 = New Global.System.Data.DataColumn("학년", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.column학년)
            Me.column반 = New Global.System.Data.DataColumn("반", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.column반)
            Me.column사용자명 = New Global.System.Data.DataColumn("사용자명", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.column사용자명)
            Me.column전화 = New Global.System.Data.DataColumn("전화", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.column전화)
            Me.column카드번호 = New Global.System.Data.DataColumn("카드번호", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.column카드번호)
            Me.column발급상태 = New Global.System.Data.DataColumn("발급상태", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.column발급상태)
            Me.column사용종료일 = New Global.System.Data.DataColumn("사용종료일", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.column사용종료일)
            Me.column사용자등록일 = New Global.System.Data.DataColumn("사용자등록일", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.column사용자등록일)
            Me.column카드지급일 = New Global.System.Data.DataColumn("카드지급일", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.column카드지급일)
            Me.columnUSER_ID = New Global.System.Data.DataColumn("USER_ID", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnUSER_ID)
            Me.column번호 = New Global.System.Data.DataColumn("번호", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.column번호)
            Me.column현장명.MaxLength = 50
            Me.column학년.MaxLength = 10
            Me.column반.MaxLength = 10
            Me.column사용자명.AllowDBNull = false
            Me.column사용자명.MaxLength = 50
            Me.column전화.AllowDBNull = false
            Me.column전화.MaxLength = 50
            Me.column발급상태.ReadOnly = true
            Me.column발급상태.MaxLength = 8
            Me.columnUSER_ID.AllowDBNull = false
            Me.column번호.MaxLength = 10
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New 사용자별카드발급현황리스트Row(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(사용자별카드발급현황리스트Row)
        End Function
    End Class
    
    '''<summary>
    '''Represents the strongly named DataTable class.
    '''</summary>
    Partial Public Class 사용자지급종료일지정리스트DataTable
        Inherits Global.System.Data.TypedTableBase(Of 사용자지급종료일지정리스트Row)
        
        Private columnUSER_ID As Global.System.Data.DataColumn
        
        Private column현장명 As Global.System.Data.DataColumn
        
        Private column학년 As Global.System.Data.DataColumn
        
        Private column반 As Global.System.Data.DataColumn
        
        Private column번호 As Global.System.Data.DataColumn
        
        Private column사용자명 As Global.System.Data.DataColumn
        
        Private column카드번호 As Global.System.Data.DataColumn
        
        Private column사용자등록일 As Global.System.Data.DataColumn
        
        Private column카드지급일 As Global.System.Data.DataColumn
        
        Private column지급종료일원본 As Global.System.Data.DataColumn
        
        Private column지급종료일 As Global.System.Data.DataColumn
        
        Private column처리상태 As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "사용자지급종료일지정리스트"
            Me.BeginInit
            Me.InitClass
            Me.EndInit
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Private Sub InitClass()
            Me.columnUSER_ID = New Global.System.Data.DataColumn("USER_ID", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnUSER_ID)
            Me.column현장명 = New Global.System.Data.DataColumn("현장명", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.column현장명)
            Me.column학년 = New Global.System.Data.DataColumn("학년", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.column학년)
            Me.column반 = New Global.System.Data.DataColumn("반", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.column반)
            Me.column번호 = New Global.System.Data.DataColumn("번호", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.column번호)
            Me.column사용자명 = New Global.System.Data.DataColumn("사용자명", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.column사용자명)
            Me.column카드번호 = New Global.System.Data.DataColumn("카드번호", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.column카드번호)
            Me.column사용자등록일 = New Global.System.Data.DataColumn("사용자등록일", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.column사용자등록일)
            Me.column카드지급일 = New Global.System.Data.DataColumn("카드지급일", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.column카드지급일)
            Me.column지급종료일원본 = New Global.System.Data.DataColumn("지급종료일원본", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.column지급종료일원본)
            Me.column지급종료일 = New Global.System.Data.DataColumn("지급종료일", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.column지급종료일)
            Me.column처리상태 = New Global.System.Data.DataColumn("처리상태", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.column처리상태)
            Me.columnUSER_ID.AllowDBNull = false
            Me.column현장명.MaxLength = 50
            Me.column학년.MaxLength = 10
            Me.column반.MaxLength = 10
            Me.column번호.MaxLength = 10
            Me.column사용자명.AllowDBNull = false
            Me.column사용자명.MaxLength = 50
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New 사용자지급종료일지정리스트Row(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(사용자지급종료일지정리스트Row)
        End Function
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    Partial Public Class 보유카드발급현황리스트Row
        Inherits Global.System.Data.DataRow
        
        Private table보유카드발급현황리스트 As 보유카드발급현황리스트DataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.table보유카드발급현황리스트 = CType(Me.Table,보유카드발급현황리스트DataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property 카드번호() As Integer
            Get
                Return CType(Me(Me.table보유카드발급현황리스트.카드번호Column),Integer)
            End Get
            Set
                Me(Me.table보유카드발급현황리스트.카드번호Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property 현장명() As String
            Get
                Try 
                    Return CType(Me(Me.table보유카드발급현황리스트.현장명Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("'보유카드발급현황리스트' 테이블의 '현장명' 열의 값이 DBNull입니다.", e)
                End Try
            End Get
            Set
                Me(Me.table보유카드발급현황리스트.현장명Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property 카드상태() As String
            Get
                Try 
                    Return CType(Me(Me.table보유카드발급현황리스트.카드상태Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("'보유카드발급현황리스트' 테이블의 '카드상태' 열의 값이 DBNull입니다.", e)
                End Try
            End Get
            Set
                Me(Me.table보유카드발급현황리스트.카드상태Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property 사용자정보() As String
            Get
                Try 
                    Return CType(Me(Me.table보유카드발급현황리스트.사용자정보Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("'보유카드발급현황리스트' 테이블의 '사용자정보' 열의 값이 DBNull입니다.", e)
                End Try
            End Get
            Set
                Me(Me.table보유카드발급현황리스트.사용자정보Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property 사용자명() As String
            Get
                Try 
                    Return CType(Me(Me.table보유카드발급현황리스트.사용자명Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("'보유카드발급현황리스트' 테이블의 '사용자명' 열의 값이 DBNull입니다.", e)
                End Try
            End Get
            Set
                Me(Me.table보유카드발급현황리스트.사용자명Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Function Is현장명Null() As Boolean
            Return Me.IsNull(Me.table보유카드발급현황리스트.현장명Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Sub Set현장명Null()
            Me(Me.table보유카드발급현황리스트.현장명Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Function Is카드상태Null() As Boolean
            Return Me.IsNull(Me.table보유카드발급현황리스트.카드상태Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Sub Set카드상태Null()
            Me(Me.table보유카드발급현황리스트.카드상태Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Function Is사용자정보Null() As Boolean
            Return Me.IsNull(Me.table보유카드발급현황리스트.사용자정보Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Sub Set사용자정보Null()
            Me(Me.table보유카드발급현황리스트.사용자정보Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Function Is사용자명Null() As Boolean
            Return Me.IsNull(Me.table보유카드발급현황리스트.사용자명Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Sub Set사용자명Null()
            Me(Me.table보유카드발급현황리스트.사용자명Column) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    Partial Public Class 사용자별카드발급현황리스트Row
        Inherits Global.System.Data.DataRow
        
        Private table사용자별카드발급현황리스트 As 사용자별카드발급현황리스트DataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.table사용자별카드발급현황리스트 = CType(Me.Table,사용자별카드발급현황리스트DataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property 현장명() As String
            Get
                Try 
                    Return CType(Me(Me.table사용자별카드발급현황리스트.현장명Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("'사용자별카드발급현황리스트' 테이블의 '현장명' 열의 값이 DBNull입니다.", e)
                End Try
            End Get
            Set
                Me(Me.table사용자별카드발급현황리스트.현장명Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property 학년() As String
            Get
                Try 
                    Return CType(Me(Me.table사용자별카드발급현황리스트.학년Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("'사용자별카드발급현황리스트' 테이블의 '학년' 열의 값이 DBNull입니다.", e)
                End Try
            End Get
            Set
                Me(Me.table사용자별카드발급현황리스트.학년Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property 반() As String
            Get
                Try 
                    Return CType(Me(Me.table사용자별카드발급현황리스트.반Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("'사용자별카드발급현황리스트' 테이블의 '반' 열의 값이 DBNull입니다.", e)
                End Try
            End Get
            Set
                Me(Me.table사용자별카드발급현황리스트.반Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property 사용자명() As String
            Get
                Return CType(Me(Me.table사용자별카드발급현황리스트.사용자명Column),String)
            End Get
            Set
                Me(Me.table사용자별카드발급현황리스트.사용자명Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property 전화() As String
            Get
                Return CType(Me(Me.table사용자별카드발급현황리스트.전화Column),String)
            End Get
            Set
                Me(Me.table사용자별카드발급현황리스트.전화Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property 카드번호() As Integer
            Get
                Try 
                    Return CType(Me(Me.table사용자별카드발급현황리스트.카드번호Column),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("'사용자별카드발급현황리스트' 테이블의 '카드번호' 열의 값이 DBNull입니다.", e)
                End Try
            End Get
            Set
                Me(Me.table사용자별카드발급현황리스트.카드번호Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property 발급상태() As String
            Get
                Try 
                    Return CType(Me(Me.table사용자별카드발급현황리스트.발급상태Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("'사용자별카드발급현황리스트' 테이블의 '발급상태' 열의 값이 DBNull입니다.", e)
                End Try
            End Get
            Set
                Me(Me.table사용자별카드발급현황리스트.발급상태Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property 사용종료일() As Date
            Get
                Try 
                    Return CType(Me(Me.table사용자별카드발급현황리스트.사용종료일Column),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("'사용자별카드발급현황리스트' 테이블의 '사용종료일' 열의 값이 DBNull입니다.", e)
                End Try
            End Get
            Set
                Me(Me.table사용자별카드발급현황리스트.사용종료일Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property 사용자등록일() As Date
            Get
                Try 
                    Return CType(Me(Me.table사용자별카드발급현황리스트.사용자등록일Column),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("'사용자별카드발급현황리스트' 테이블의 '사용자등록일' 열의 값이 DBNull입니다.", e)
                End Try
            End Get
            Set
                Me(Me.table사용자별카드발급현황리스트.사용자등록일Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property 카드지급일() As Date
            Get
                Try 
                    Return CType(Me(Me.table사용자별카드발급현황리스트.카드지급일Column),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("'사용자별카드발급현황리스트' 테이블의 '카드지급일' 열의 값이 DBNull입니다.", e)
                End Try
            End Get
            Set
                Me(Me.table사용자별카드발급현황리스트.카드지급일Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property USER_ID() As Integer
            Get
                Return CType(Me(Me.table사용자별카드발급현황리스트.USER_IDColumn),Integer)
            End Get
            Set
                Me(Me.table사용자별카드발급현황리스트.USER_IDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property 번호() As String
            Get
                Try 
                    Return CType(Me(Me.table사용자별카드발급현황리스트.번호Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("'사용자별카드발급현황리스트' 테이블의 '번호' 열의 값이 DBNull입니다.", e)
                End Try
            End Get
            Set
                Me(Me.table사용자별카드발급현황리스트.번호Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Function Is현장명Null() As Boolean
            Return Me.IsNull(Me.table사용자별카드발급현황리스트.현장명Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Sub Set현장명Null()
            Me(Me.table사용자별카드발급현황리스트.현장명Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Function Is학년Null() As Boolean
            Return Me.IsNull(Me.table사용자별카드발급현황리스트.학년Column)
        End Function
        
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    Partial Public Class 사용자등록및카드할당개별리스트Row
        Inherits Global.System.Data.DataRow
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    Partial Public Class 사용자지급종료일지정리스트Row
        Inherits Global.System.Data.DataRow
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
        End Sub
    End Class
    
    '''<summary>
    '''Row event argument class
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
    Public Class 사용자등록및카드할당개별리스트RowChangeEvent
        Inherits Global.System.EventArgs
        
        Private eventRow As 사용자등록및카드할당개별리스트Row
        
        Private eventAction As Global.System.Data.DataRowAction
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Sub New(ByVal row As 사용자등록및카드할당개별리스트Row, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
    End Class
End Class

Namespace CARDDB_999DataSetTableAdapters
    
    '''<summary>
    '''Represents the connection and commands used to retrieve and save data.
    '''</summary>
    <Global.System.ComponentModel.DesignerCategoryAttribute("code"),  _
     Global.System.ComponentModel.ToolboxItem(true),  _
     Global.System.ComponentModel.DataObjectAttribute(true),  _
     Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter")>  _
    Partial Public Class 사용자등록및카드할당개별리스트TableAdapter
        Inherits Global.System.ComponentModel.Component
        
        Private WithEvents _adapter As Global.System.Data.SqlClient.SqlDataAdapter
        
        Private _connection As Global.System.Data.SqlClient.SqlConnection
        
        Private _commandCollection() As Global.System.Data.SqlClient.SqlCommand
        
        Private _clearBeforeFill As Boolean
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Sub New()
            MyBase.New
            Me.ClearBeforeFill = true
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Protected Friend ReadOnly Property Adapter() As Global.System.Data.SqlClient.SqlDataAdapter
            Get
                If (Me._adapter Is Nothing) Then
                    Me.InitAdapter
                End If
                Return Me._adapter
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Friend ReadOnly Property Connection() As Global.System.Data.SqlClient.SqlConnection
            Get
                If (Me._connection Is Nothing) Then
                    Me.InitConnection
                End If
                Return Me._connection
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Protected ReadOnly Property CommandCollection() As Global.System.Data.SqlClient.SqlCommand()
            Get
                If (Me._commandCollection Is Nothing) Then
                    Me.InitCommandCollection
                End If
                Return Me._commandCollection
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property ClearBeforeFill() As Boolean
            Get
                Return Me._clearBeforeFill
            End Get
            Set
                Me._clearBeforeFill = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Private Sub InitAdapter()
            Me._adapter = New Global.System.Data.SqlClient.SqlDataAdapter()
            Dim tableMapping As Global.System.Data.Common.DataTableMapping = New Global.System.Data.Common.DataTableMapping()
            tableMapping.SourceTable = "Table"
            tableMapping.DataSetTable = "사용자등록및카드할당개별리스트"
            tableMapping.ColumnMappings.Add("현장코드", "현장코드")
            tableMapping.ColumnMappings.Add("현장명", "현장명")
            tableMapping.ColumnMappings.Add("학년", "학년")
            tableMapping.ColumnMappings.Add("반", "반")
            tableMapping.ColumnMappings.Add("번호", "번호")
            tableMapping.ColumnMappings.Add("사용자ID", "사용자ID")
            tableMapping.ColumnMappings.Add("사용자명", "사용자명")
            tableMapping.ColumnMappings.Add("전화", "전화")
            tableMapping.ColumnMappings.Add("카드번호", "카드번호")
            tableMapping.ColumnMappings.Add("발급상태코드", "발급상태코드")
            tableMapping.ColumnMappings.Add("발급상태", "발급상태")
            tableMapping.ColumnMappings.Add("사용자등록일", "사용자등록일")
            tableMapping.ColumnMappings.Add("카드지급일", "카드지급일")
            tableMapping.ColumnMappings.Add("사용종료일", "사용종료일")
            tableMapping.ColumnMappings.Add("잔여수량", "잔여수량")
            tableMapping.ColumnMappings.Add("RFID_KEY", "RFID_KEY")
            Me._adapter.TableMappings.Add(tableMapping)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Private Sub InitConnection()
            Me._connection = New Global.System.Data.SqlClient.SqlConnection()
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Private Sub InitCommandCollection()
            Me._commandCollection = New Global.System.Data.SqlClient.SqlCommand(0) {}
            Me._commandCollection(0) = New Global.System.Data.SqlClient.SqlCommand()
            Me._commandCollection(0).Connection = Me.Connection
            Me._commandCollection(0).CommandText = "SELECT        U.SITE_ID AS 현장코드, S.SITE_NAME AS 현장명, U.구분1 AS 학년, U.구분2 AS 반, U.구분3 AS 번호, U.USER_ID AS 사용자ID, U.USER_NAME AS 사용자명, U.USER_TEL AS 전화, "&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)& _
                "                         C.PRINTED_NUM AS 카드번호, CASE WHEN CU.RFID_KEY IS NULL THEN 0 ELSE 1 END AS 발급상태코드, CASE WHEN CU.RFID_KEY IS NULL THEN N'미발급' ELSE N'발급' END AS 발급상태, "&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)& _
                "                         U.USER_REGISTED_DATE AS 사용자등록일, CU.REG_DATE AS 카드지급일, U.USER_EXPIRE_DATE AS 사용종료일, C.MONTH_REST_CNT AS 잔여수량, CU.RFID_KEY"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)& _
                "FROM            RF_USER_INFO AS U LEFT OUTER JOIN"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)& _
                "                         RF_SITE_INFO AS S ON U.SITE_ID = S.SITE_ID LEFT OUTER JOIN"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)& _
                "                         RF_CARD_USER_INFO AS CU ON U.USER_ID = CU.USER_ID LEFT OUTER JOIN"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)& _
                "                         RF_CARD_INFO AS C ON CU.RFID_KEY = C.RFID_KEY"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)& _
                "ORDER BY U.SITE_ID, U.USER_ID"
            Me._commandCollection(0).CommandType = Global.System.Data.CommandType.Text
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0"),  _
         Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter"),  _
         Global.System.ComponentModel.DataObjectMethodAttribute(Global.System.ComponentModel.DataObjectMethodType.Fill, true)>  _
        Public Overloads Overridable Function Fill(ByVal dataTable As CARDDB_999DataSet.사용자등록및카드할당개별리스트DataTable) As Integer
            Me.Adapter.SelectCommand = Me.CommandCollection(0)
            If (Me.ClearBeforeFill = true) Then
                dataTable.Clear
            End If
            Dim returnValue As Integer = Me.Adapter.Fill(dataTable)
            Return returnValue
        End Function
    End Class
    
    '''<summary>
    '''Represents the connection and commands used to retrieve and save data.
    '''</summary>
    <Global.System.ComponentModel.DesignerCategoryAttribute("code"),  _
     Global.System.ComponentModel.ToolboxItem(true),  _
     Global.System.ComponentModel.DataObjectAttribute(true),  _
     Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter")>  _
    Partial Public Class 보유카드발급현황리스트TableAdapter
        Inherits Global.System.ComponentModel.Component
        
        Private WithEvents _adapter As Global.System.Data.SqlClient.SqlDataAdapter
        
        Private _connection As Global.System.Data.SqlClient.SqlConnection
        
        Private _commandCollection() As Global.System.Data.SqlClient.SqlCommand
        
        Private _clearBeforeFill As Boolean
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Sub New()
            MyBase.New
            Me.ClearBeforeFill = true
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Protected Friend ReadOnly Property Adapter() As Global.System.Data.SqlClient.SqlDataAdapter
            Get
                If (Me._adapter Is Nothing) Then
                    Me.InitAdapter
                End If
                Return Me._adapter
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Friend ReadOnly Property Connection() As Global.System.Data.SqlClient.SqlConnection
            Get
                If (Me._connection Is Nothing) Then
                    Me.InitConnection
                End If
                Return Me._connection
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Protected ReadOnly Property CommandCollection() As Global.System.Data.SqlClient.SqlCommand()
            Get
                If (Me._commandCollection Is Nothing) Then
                    Me.InitCommandCollection
                End If
                Return Me._commandCollection
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property ClearBeforeFill() As Boolean
            Get
                Return Me._clearBeforeFill
            End Get
            Set
                Me._clearBeforeFill = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Private Sub InitAdapter()
            Me._adapter = New Global.System.Data.SqlClient.SqlDataAdapter()
            Dim tableMapping As Global.System.Data.Common.DataTableMapping = New Global.System.Data.Common.DataTableMapping()
            tableMapping.SourceTable = "Table"
            tableMapping.DataSetTable = "보유카드발급현황리스트"
            tableMapping.ColumnMappings.Add("카드번호", "카드번호")
            tableMapping.ColumnMappings.Add("현장명", "현장명")
            tableMapping.ColumnMappings.Add("카드상태", "카드상태")
            tableMapping.ColumnMappings.Add("사용자정보", "사용자정보")
            tableMapping.ColumnMappings.Add("사용자명", "사용자명")
            Me._adapter.TableMappings.Add(tableMapping)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Private Sub InitConnection()
            Me._connection = New Global.System.Data.SqlClient.SqlConnection()
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Private Sub InitCommandCollection()
            Me._commandCollection = New Global.System.Data.SqlClient.SqlCommand(0) {}
            Me._commandCollection(0) = New Global.System.Data.SqlClient.SqlCommand()
            Me._commandCollection(0).Connection = Me.Connection
            Me._commandCollection(0).CommandText = "SELECT        C.PRINTED_NUM AS 카드번호, S.SITE_NAME AS 현장명, "&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)& _
                "                         CASE WHEN C.CARD_STATUS = 1 THEN N'분실' WHEN C.CARD_STATUS = 2 THEN N'파손' WHEN C.CARD_STATUS = 3 THEN N'불량' WHEN C.CARD_STATUS <> 0 THEN N'회수' "&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)& _
                "                         WHEN CU.USER_ID IS NULL THEN N'미발급' ELSE N'발급' END AS 카드상태, U.USER_SITE_INFO AS 사용자정보, U.USER_NAME AS 사용자명"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)& _
                "FROM            RF_CARD_INFO AS C LEFT OUTER JOIN"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)& _
                "                         RF_CARD_USER_INFO AS CU ON C.RFID_KEY = CU.RFID_KEY LEFT OUTER JOIN"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)& _
                "                         RF_USER_INFO AS U ON CU.USER_ID = U.USER_ID LEFT OUTER JOIN"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)& _
                "                         RF_SITE_INFO AS S ON U.SITE_ID = S.SITE_ID"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)& _
                "ORDER BY C.PRINTED_NUM"
            Me._commandCollection(0).CommandType = Global.System.Data.CommandType.Text
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0"),  _
         Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter"),  _
         Global.System.ComponentModel.DataObjectMethodAttribute(Global.System.ComponentModel.DataObjectMethodType.Fill, true)>  _
        Public Overloads Overridable Function Fill(ByVal dataTable As CARDDB_999DataSet.보유카드발급현황리스트DataTable) As Integer
            Me.Adapter.SelectCommand = Me.CommandCollection(0)
            If (Me.ClearBeforeFill = true) Then
                dataTable.Clear
            End If
            Dim returnValue As Integer = Me.Adapter.Fill(dataTable)
            Return returnValue
        End Function
    End Class
    
    '''<summary>
    '''Represents the connection and commands used to retrieve and save data.
    '''</summary>
    <Global.System.ComponentModel.DesignerCategoryAttribute("code"),  _
     Global.System.ComponentModel.ToolboxItem(true),  _
     Global.System.ComponentModel.DataObjectAttribute(true),  _
     Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter")>  _
    Partial Public Class 사용자별카드발급현황리스트TableAdapter
        Inherits Global.System.ComponentModel.Component
        
        Private WithEvents _adapter As Global.System.Data.SqlClient.SqlDataAdapter
        
        Private _connection As Global.System.Data.SqlClient.SqlConnection
        
        Private _commandCollection() As Global.System.Data.SqlClient.SqlCommand
        
        Private _clearBeforeFill As Boolean
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Sub New()
            MyBase.New
            Me.ClearBeforeFill = true
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Protected Friend ReadOnly Property Adapter() As Global.System.Data.SqlClient.SqlDataAdapter
            Get
                If (Me._adapter Is Nothing) Then
                    Me.InitAdapter
                End If
                Return Me._adapter
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Friend ReadOnly Property Connection() As Global.System.Data.SqlClient.SqlConnection
            Get
                If (Me._connection Is Nothing) Then
                    Me.InitConnection
                End If
                Return Me._connection
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Protected ReadOnly Property CommandCollection() As Global.System.Data.SqlClient.SqlCommand()
            Get
                If (Me._commandCollection Is Nothing) Then
                    Me.InitCommandCollection
                End If
                Return Me._commandCollection
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property ClearBeforeFill() As Boolean
            Get
                Return Me._clearBeforeFill
            End Get
            Set
                Me._clearBeforeFill = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Private Sub InitAdapter()
            Me._adapter = New Global.System.Data.SqlClient.SqlDataAdapter()
            Dim tableMapping As Global.System.Data.Common.DataTableMapping = New Global.System.Data.Common.DataTableMapping()
            tableMapping.SourceTable = "Table"
            tableMapping.DataSetTable = "사용자별카드발급현황리스트"
            tableMapping.ColumnMappings.Add("현장명", "현장명")
            tableMapping.ColumnMappings.Add("학년", "학년")
            tableMapping.ColumnMappings.Add("반", "반")
            tableMapping.ColumnMappings.Add("사용자명", "사용자명")
            tableMapping.ColumnMappings.Add("전화", "전화")
            tableMapping.ColumnMappings.Add("카드번호", "카드번호")
            tableMapping.ColumnMappings.Add("발급상태", "발급상태")
            tableMapping.ColumnMappings.Add("사용종료일", "사용종료일")
            tableMapping.ColumnMappings.Add("사용자등록일", "사용자등록일")
            tableMapping.ColumnMappings.Add("카드지급일", "카드지급일")
            tableMapping.ColumnMappings.Add("USER_ID", "USER_ID")
            tableMapping.ColumnMappings.Add("번호", "번호")
            Me._adapter.TableMappings.Add(tableMapping)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Private Sub InitConnection()
            Me._connection = New Global.System.Data.SqlClient.SqlConnection()
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Private Sub InitCommandCollection()
            Me._commandCollection = New Global.System.Data.SqlClient.SqlCommand(0) {}
            Me._commandCollection(0) = New Global.System.Data.SqlClient.SqlCommand()
            Me._commandCollection(0).Connection = Me.Connection
            Me._commandCollection(0).CommandText = "SELECT        S.SITE_NAME AS 현장명, U.구분1 AS 학년, U.구분2 AS 반, U.USER_NAME AS 사용자명, U.USER_TEL AS 전화, C.PRINTED_NUM AS 카드번호, "&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)& _
                "                         CASE WHEN CU.RFID_KEY IS NULL THEN N'미발급' ELSE N'발급' END AS 발급상태, U.USER_EXPIRE_DATE AS 사용종료일, U.USER_REGISTED_DATE AS 사용자등록일, "&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)& _
                "                         CU.REG_DATE AS 카드지급일, U.USER_ID, U.구분3 AS 번호"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)& _
                "FROM            RF_USER_INFO AS U LEFT OUTER JOIN"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)& _
                "                         RF_SITE_INFO AS S ON U.SITE_ID = S.SITE_ID LEFT OUTER JOIN"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)& _
                "                         RF_CARD_USER_INFO AS CU ON U.USER_ID = CU.USER_ID LEFT OUTER JOIN"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)& _
                "                         RF_CARD_INFO AS C ON CU.RFID_KEY = C.RFID_KEY"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)& _
                "ORDER BY U.SITE_ID, U.USER_ID"
            Me._commandCollection(0).CommandType = Global.System.Data.CommandType.Text
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0"),  _
         Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter"),  _
         Global.System.ComponentModel.DataObjectMethodAttribute(Global.System.ComponentModel.DataObjectMethodType.Fill, true)>  _
        Public Overloads Overridable Function Fill(ByVal dataTable As CARDDB_999DataSet.사용자별카드발급현황리스트DataTable) As Integer
            Me.Adapter.SelectCommand = Me.CommandCollection(0)
            If (Me.ClearBeforeFill = true) Then
                dataTable.Clear
            End If
            Dim returnValue As Integer = Me.Adapter.Fill(dataTable)
            Return returnValue
        End Function
    End Class
    
    '''<summary>
    '''Represents the connection and commands used to retrieve and save data.
    '''</summary>
    <Global.System.ComponentModel.DesignerCategoryAttribute("code"),  _
     Global.System.ComponentModel.ToolboxItem(true),  _
     Global.System.ComponentModel.DataObjectAttribute(true),  _
     Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter")>  _
    Partial Public Class 사용자지급종료일지정리스트TableAdapter
        Inherits Global.System.ComponentModel.Component
        
        Private WithEvents _adapter As Global.System.Data.SqlClient.SqlDataAdapter
        
        Private _connection As Global.System.Data.SqlClient.SqlConnection
        
        Private _commandCollection() As Global.System.Data.SqlClient.SqlCommand
        
        Private _clearBeforeFill As Boolean
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Sub New()
            MyBase.New
            Me.ClearBeforeFill = true
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Protected Friend ReadOnly Property Adapter() As Global.System.Data.SqlClient.SqlDataAdapter
            Get
                If (Me._adapter Is Nothing) Then
                    Me.InitAdapter
                End If
                Return Me._adapter
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Friend ReadOnly Property Connection() As Global.System.Data.SqlClient.SqlConnection
            Get
                If (Me._connection Is Nothing) Then
                    Me.InitConnection
                End If
                Return Me._connection
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Protected ReadOnly Property CommandCollection() As Global.System.Data.SqlClient.SqlCommand()
            Get
                If (Me._commandCollection Is Nothing) Then
                    Me.InitCommandCollection
                End If
                Return Me._commandCollection
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property ClearBeforeFill() As Boolean
            Get
                Return Me._clearBeforeFill
            End Get
            Set
                Me._clearBeforeFill = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Private Sub InitAdapter()
            Me._adapter = New Global.System.Data.SqlClient.SqlDataAdapter()
            Dim tableMapping As Global.System.Data.Common.DataTableMapping = New Global.System.Data.Common.DataTableMapping()
            tableMapping.SourceTable = "Table"
            tableMapping.DataSetTable = "사용자지급종료일지정리스트"
            tableMapping.ColumnMappings.Add("USER_ID", "USER_ID")
            tableMapping.ColumnMappings.Add("현장명", "현장명")
            tableMapping.ColumnMappings.Add("학년", "학년")
            tableMapping.ColumnMappings.Add("반", "반")
            tableMapping.ColumnMappings.Add("번호", "번호")
            tableMapping.ColumnMappings.Add("사용자명", "사용자명")
            tableMapping.ColumnMappings.Add("카드번호", "카드번호")
            tableMapping.ColumnMappings.Add("사용자등록일", "사용자등록일")
            tableMapping.ColumnMappings.Add("카드지급일", "카드지급일")
            tableMapping.ColumnMappings.Add("지급종료일원본", "지급종료일원본")
            tableMapping.ColumnMappings.Add("지급종료일", "지급종료일")
            tableMapping.ColumnMappings.Add("처리상태", "처리상태")
            Me._adapter.TableMappings.Add(tableMapping)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Private Sub InitConnection()
            Me._connection = New Global.System.Data.SqlClient.SqlConnection()
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Private Sub InitCommandCollection()
            Me._commandCollection = New Global.System.Data.SqlClient.SqlCommand(1) {}
            Me._commandCollection(0) = New Global.System.Data.SqlClient.SqlCommand()
            Me._commandCollection(0).Connection = Me.Connection
            Me._commandCollection(0).CommandText = "SELECT        U.USER_ID, S.SITE_NAME AS 현장명, U.구분1 AS 학년, U.구분2 AS 반, U.구분3 AS 번호, U.USER_NAME AS 사용자명, C.PRINTED_NUM AS 카드번호, "&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)& _
                "                         U.USER_REGISTED_DATE AS 사용자등록일, CU.REG_DATE AS 카드지급일, U.USER_EXPIRE_DATE AS 지급종료일원본, U.USER_EXPIRE_DATE AS 지급종료일, N'' AS 처리상태"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)& _
                "FROM            RF_USER_INFO AS U LEFT OUTER JOIN"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)& _
                "                         RF_SITE_INFO AS S ON U.SITE_ID = S.SITE_ID LEFT OUTER JOIN"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)& _
                "                         RF_CARD_USER_INFO AS CU ON U.USER_ID = CU.USER_ID LEFT OUTER JOIN"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)& _
                "                         RF_CARD_INFO AS C ON CU.RFID_KEY = C.RFID_KEY"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)& _
                "ORDER BY U.SITE_ID, U.USER_ID"
            Me._commandCollection(0).CommandType = Global.System.Data.CommandType.Text
            Me._commandCollection(1) = New Global.System.Data.SqlClient.SqlCommand()
            Me._commandCollection(1).Connection = Me.Connection
            Me._commandCollection(1).CommandText = "SELECT        U.USER_ID, S.SITE_NAME AS 현장명, U.구분1 AS 학년, U.구분2 AS 반, U.구분3 AS 번호, U.USER_NAME AS 사용자명, C.PRINTED_NUM AS 카드번호, "&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)& _
                "                         U.USER_REGISTED_DATE AS 사용자등록일, CU.REG_DATE AS 카드지급일, U.USER_EXPIRE_DATE AS 지급종료일원본, U.USER_EXPIRE_DATE AS 지급종료일, N'' AS 처리상태"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)& _
                "FROM            RF_USER_INFO AS U LEFT OUTER JOIN"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)& _
                "                         RF_SITE_INFO AS S ON U.SITE_ID = S.SITE_ID LEFT OUTER JOIN"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)& _
                "                         RF_CARD_USER_INFO AS CU ON U.USER_ID = CU.USER_ID LEFT OUTER JOIN"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)& _
                "                         RF_CARD_INFO AS C ON CU.RFID_KEY = C.RFID_KEY"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)& _
                "WHERE        (U.USER_EXPIRE_DATE IS NULL)"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)& _
                "ORDER BY U.SITE_ID, U.USER_ID"
            Me._commandCollection(1).CommandType = Global.System.Data.CommandType.Text
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0"),  _
         Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter"),  _
         Global.System.ComponentModel.DataObjectMethodAttribute(Global.System.ComponentModel.DataObjectMethodType.Fill, true)>  _
        Public Overloads Overridable Function Fill전체(ByVal dataTable As CARDDB_999DataSet.사용자지급종료일지정리스트DataTable) As Integer
            Me.Adapter.SelectCommand = Me.CommandCollection(0)
            If (Me.ClearBeforeFill = true) Then
                dataTable.Clear
            End If
            Dim returnValue As Integer = Me.Adapter.Fill(dataTable)
            Return returnValue
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0"),  _
         Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter"),  _
         Global.System.ComponentModel.DataObjectMethodAttribute(Global.System.ComponentModel.DataObjectMethodType.Fill, false)>  _
        Public Overloads Overridable Function Fill종료일미지정(ByVal dataTable As CARDDB_999DataSet.사용자지급종료일지정리스트DataTable) As Integer
            Me.Adapter.SelectCommand = Me.CommandCollection(1)
            If (Me.ClearBeforeFill = true) Then
                dataTable.Clear
            End If
            Dim returnValue As Integer = Me.Adapter.Fill(dataTable)
            Return returnValue
        End Function
    End Class
End Namespace
