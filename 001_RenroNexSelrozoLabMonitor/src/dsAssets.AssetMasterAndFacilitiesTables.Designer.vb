Partial Public Class dsAssets
    Inherits Global.System.Data.DataSet
    
    Partial Public Class AssetMasterDataTable
        Inherits Global.System.Data.TypedTableBase(Of AssetMasterRow)
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Private Sub InitClass()
            Me.columnrecordId = New Global.System.Data.DataColumn(Global.EncodedStrings.StringTable.GetString(15848), GetType(Global.System.Int32), Nothing, Global.System.Data.MappingType.Element)
            Me.Columns.Add(Me.columnrecordId)
            Me.columnRFIDEPC = New Global.System.Data.DataColumn(Global.EncodedStrings.StringTable.GetString(16408), GetType(Global.System.String), Nothing, Global.System.Data.MappingType.Element)
            Me.Columns.Add(Me.columnRFIDEPC)
            Me.columnRFIDTID = New Global.System.Data.DataColumn(Global.EncodedStrings.StringTable.GetString(16450), GetType(Global.System.String), Nothing, Global.System.Data.MappingType.Element)
            Me.Columns.Add(Me.columnRFIDTID)
            Me.columnTagFilterValue = New Global.System.Data.DataColumn(Global.EncodedStrings.StringTable.GetString(16492), GetType(Global.System.Byte), Nothing, Global.System.Data.MappingType.Element)
            Me.Columns.Add(Me.columnTagFilterValue)
            Me.columnTagType = New Global.System.Data.DataColumn(Global.EncodedStrings.StringTable.GetString(16562), GetType(Global.System.String), Nothing, Global.System.Data.MappingType.Element)
            Me.Columns.Add(Me.columnTagType)
            Me.columnCreateDate = New Global.System.Data.DataColumn(Global.EncodedStrings.StringTable.GetString(13214), GetType(Global.System.DateTime), Nothing, Global.System.Data.MappingType.Element)
            Me.Columns.Add(Me.columnCreateDate)
            Me.columnLastSeenStation = New Global.System.Data.DataColumn(Global.EncodedStrings.StringTable.GetString(16634), GetType(Global.System.String), Nothing, Global.System.Data.MappingType.Element)
            Me.Columns.Add(Me.columnLastSeenStation)
            Me.columnLastSeen = New Global.System.Data.DataColumn(Global.EncodedStrings.StringTable.GetString(16708), GetType(Global.System.DateTime), Nothing, Global.System.Data.MappingType.Element)
            Me.Columns.Add(Me.columnLastSeen)
            Me.columnFacility = New Global.System.Data.DataColumn(Global.EncodedStrings.StringTable.GetString(2840), GetType(Global.System.Int32), Nothing, Global.System.Data.MappingType.Element)
            Me.Columns.Add(Me.columnFacility)
            Me.columnChemArea = New Global.System.Data.DataColumn(Global.EncodedStrings.StringTable.GetString(16124), GetType(Global.System.Int32), Nothing, Global.System.Data.MappingType.Element)
            Me.Columns.Add(Me.columnChemArea)
            Me.columnSpheraID = New Global.System.Data.DataColumn(Global.EncodedStrings.StringTable.GetString(16004), GetType(Global.System.Int32), Nothing, Global.System.Data.MappingType.Element)
            Me.Columns.Add(Me.columnSpheraID)
            Me.columnCASNumber = New Global.System.Data.DataColumn(Global.EncodedStrings.StringTable.GetString(16180), GetType(Global.System.String), Nothing, Global.System.Data.MappingType.Element)
            Me.Columns.Add(Me.columnCASNumber)
            Me.columnName = New Global.System.Data.DataColumn(Global.EncodedStrings.StringTable.GetString(15912), GetType(Global.System.String), Nothing, Global.System.Data.MappingType.Element)
            Me.Columns.Add(Me.columnName)
            Me.columnRequestorId = New Global.System.Data.DataColumn(Global.EncodedStrings.StringTable.GetString(16780), GetType(Global.System.Int32), Nothing, Global.System.Data.MappingType.Element)
            Me.Columns.Add(Me.columnRequestorId)
            Me.columnRequestor = New Global.System.Data.DataColumn(Global.EncodedStrings.StringTable.GetString(16838), GetType(Global.System.String), Nothing, Global.System.Data.MappingType.Element)
            Me.Columns.Add(Me.columnRequestor)
            Me.columnTagColor = New Global.System.Data.DataColumn(Global.EncodedStrings.StringTable.GetString(16888), GetType(Global.System.String), Nothing, Global.System.Data.MappingType.Element)
            Me.Columns.Add(Me.columnTagColor)
            Me.columnSelrozoImport = New Global.System.Data.DataColumn(Global.EncodedStrings.StringTable.GetString(16326), GetType(Global.System.Boolean), Nothing, Global.System.Data.MappingType.Element)
            Me.Columns.Add(Me.columnSelrozoImport)
            Me.columnVendor = New Global.System.Data.DataColumn(Global.EncodedStrings.StringTable.GetString(16934), GetType(Global.System.String), Nothing, Global.System.Data.MappingType.Element)
            Me.Columns.Add(Me.columnVendor)
            Me.columnVendorPart = New Global.System.Data.DataColumn(Global.EncodedStrings.StringTable.GetString(16972), GetType(Global.System.String), Nothing, Global.System.Data.MappingType.Element)
            Me.Columns.Add(Me.columnVendorPart)
            Me.columnMFRId = New Global.System.Data.DataColumn(Global.EncodedStrings.StringTable.GetString(17026), GetType(Global.System.Int32), Nothing, Global.System.Data.MappingType.Element)
            Me.Columns.Add(Me.columnMFRId)
            Me.columnMFRName = New Global.System.Data.DataColumn(Global.EncodedStrings.StringTable.GetString(16060), GetType(Global.System.String), Nothing, Global.System.Data.MappingType.Element)
            Me.Columns.Add(Me.columnMFRName)
            Me.columnMFRPart = New Global.System.Data.DataColumn(Global.EncodedStrings.StringTable.GetString(17060), GetType(Global.System.String), Nothing, Global.System.Data.MappingType.Element)
            Me.Columns.Add(Me.columnMFRPart)
            Me.columnProductCode = New Global.System.Data.DataColumn(Global.EncodedStrings.StringTable.GetString(17102), GetType(Global.System.String), Nothing, Global.System.Data.MappingType.Element)
            Me.Columns.Add(Me.columnProductCode)
            Me.columnStatus = New Global.System.Data.DataColumn(Global.EncodedStrings.StringTable.GetString(17160), GetType(Global.System.String), Nothing, Global.System.Data.MappingType.Element)
            Me.Columns.Add(Me.columnStatus)
            Me.columnQuantity = New Global.System.Data.DataColumn(Global.EncodedStrings.StringTable.GetString(16230), GetType(Global.System.Int32), Nothing, Global.System.Data.MappingType.Element)
            Me.Columns.Add(Me.columnQuantity)
            Me.columnUOM = New Global.System.Data.DataColumn(Global.EncodedStrings.StringTable.GetString(12920), GetType(Global.System.String), Nothing, Global.System.Data.MappingType.Element)
            Me.Columns.Add(Me.columnUOM)
            Me.columnConsumeDate = New Global.System.Data.DataColumn(Global.EncodedStrings.StringTable.GetString(17198), GetType(Global.System.DateTime), Nothing, Global.System.Data.MappingType.Element)
            Me.Columns.Add(Me.columnConsumeDate)
            Me.columnTimeStamp = New Global.System.Data.DataColumn(Global.EncodedStrings.StringTable.GetString(17256), GetType(Global.System.DateTime), Nothing, Global.System.Data.MappingType.Element)
            Me.Columns.Add(Me.columnTimeStamp)
            Me.columnApprovedUse = New Global.System.Data.DataColumn(Global.EncodedStrings.StringTable.GetString(37968), GetType(Global.System.String), Nothing, Global.System.Data.MappingType.Element)
            Me.Columns.Add(Me.columnApprovedUse)
            Me.columnLastUsedByEmp = New Global.System.Data.DataColumn(Global.EncodedStrings.StringTable.GetString(17306), GetType(Global.System.Int32), Nothing, Global.System.Data.MappingType.Element)
            Me.Columns.Add(Me.columnLastUsedByEmp)
            Me.columnLastUsedByName = New Global.System.Data.DataColumn(Global.EncodedStrings.StringTable.GetString(17372), GetType(Global.System.String), Nothing, Global.System.Data.MappingType.Element)
            Me.Columns.Add(Me.columnLastUsedByName)
            Me.columnExpectedReturnDate = New Global.System.Data.DataColumn(Global.EncodedStrings.StringTable.GetString(17442), GetType(Global.System.DateTime), Nothing, Global.System.Data.MappingType.Element)
            Me.Columns.Add(Me.columnExpectedReturnDate)
            Me.columnContaminated = New Global.System.Data.DataColumn(Global.EncodedStrings.StringTable.GetString(17528), GetType(Global.System.Boolean), Nothing, Global.System.Data.MappingType.Element)
            Me.Columns.Add(Me.columnContaminated)
            Me.columnRemarks = New Global.System.Data.DataColumn(Global.EncodedStrings.StringTable.GetString(17590), GetType(Global.System.String), Nothing, Global.System.Data.MappingType.Element)
            Me.Columns.Add(Me.columnRemarks)
            Me.columnField1Name = New Global.System.Data.DataColumn(Global.EncodedStrings.StringTable.GetString(17632), GetType(Global.System.String), Nothing, Global.System.Data.MappingType.Element)
            Me.Columns.Add(Me.columnField1Name)
            Me.columnField1Value = New Global.System.Data.DataColumn(Global.EncodedStrings.StringTable.GetString(17686), GetType(Global.System.String), Nothing, Global.System.Data.MappingType.Element)
            Me.Columns.Add(Me.columnField1Value)
            Me.columnField2Name = New Global.System.Data.DataColumn(Global.EncodedStrings.StringTable.GetString(17744), GetType(Global.System.String), Nothing, Global.System.Data.MappingType.Element)
            Me.Columns.Add(Me.columnField2Name)
            Me.columnField2Value = New Global.System.Data.DataColumn(Global.EncodedStrings.StringTable.GetString(17798), GetType(Global.System.String), Nothing, Global.System.Data.MappingType.Element)
            Me.Columns.Add(Me.columnField2Value)
            Me.Constraints.Add(New Global.System.Data.UniqueConstraint(Global.EncodedStrings.StringTable.GetString(37994), New Global.System.Data.DataColumn() {Me.columnRFIDEPC}, true))
            Me.columnrecordId.AutoIncrement = true
            Me.columnrecordId.AutoIncrementSeed = -1
            Me.columnrecordId.AutoIncrementStep = -1
            Me.columnrecordId.AllowDBNull = false
            Me.columnrecordId.ReadOnly = true
            Me.columnRFIDEPC.AllowDBNull = false
            Me.columnRFIDEPC.Unique = true
            Me.columnRFIDEPC.MaxLength = 37
            Me.columnRFIDTID.MaxLength = 50
            Me.columnTagType.MaxLength = 20
            Me.columnLastSeenStation.MaxLength = 50
            Me.columnSpheraID.AllowDBNull = false
            Me.columnCASNumber.MaxLength = 50
            Me.columnName.MaxLength = 100
            Me.columnRequestor.AllowDBNull = false
            Me.columnRequestor.MaxLength = 100
            Me.columnTagColor.MaxLength = 100
            Me.columnVendor.AllowDBNull = false
            Me.columnVendor.MaxLength = 100
            Me.columnVendorPart.AllowDBNull = false
            Me.columnVendorPart.MaxLength = 100
            Me.columnMFRName.MaxLength = 50
            Me.columnMFRPart.MaxLength = 50
            Me.columnProductCode.MaxLength = 100
            Me.columnStatus.MaxLength = 20
            Me.columnUOM.MaxLength = 100
            Me.columnLastUsedByName.MaxLength = 50
            Me.columnRemarks.MaxLength = 1000
            Me.columnField1Name.MaxLength = 50
            Me.columnField1Value.MaxLength = 100
            Me.columnField2Name.MaxLength = 50
            Me.columnField2Value.MaxLength = 100
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function NewAssetMasterRow() As AssetMasterRow
            Return CType(Me.NewRow,AssetMasterRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New AssetMasterRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(AssetMasterRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.AssetMasterRowChangedEvent) Is Nothing) Then
                RaiseEvent AssetMasterRowChanged(Me, New AssetMasterRowChangeEvent(CType(e.Row,AssetMasterRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.AssetMasterRowChangingEvent) Is Nothing) Then
                RaiseEvent AssetMasterRowChanging(Me, New AssetMasterRowChangeEvent(CType(e.Row,AssetMasterRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.AssetMasterRowDeletedEvent) Is Nothing) Then
                RaiseEvent AssetMasterRowDeleted(Me, New AssetMasterRowChangeEvent(CType(e.Row,AssetMasterRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.AssetMasterRowDeletingEvent) Is Nothing) Then
                RaiseEvent AssetMasterRowDeleting(Me, New AssetMasterRowChangeEvent(CType(e.Row,AssetMasterRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub RemoveAssetMasterRow(ByVal row As AssetMasterRow)
            Me.Rows.Remove(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Shared Function GetTypedTableSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
            Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType()
            Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence()
            Dim ds As dsAssets = New dsAssets()
            Dim any1 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny()
            any1.Namespace = Global.EncodedStrings.StringTable.GetString(38020)
            any1.MinOccurs = New Decimal(0)
            any1.MaxOccurs = Decimal.MaxValue
            any1.ProcessContents = Global.System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any1)
            Dim any2 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny()
            any2.Namespace = Global.EncodedStrings.StringTable.GetString(38088)
            any2.MinOccurs = New Decimal(1)
            any2.ProcessContents = Global.System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any2)
            Dim attribute1 As Global.System.Xml.Schema.XmlSchemaAttribute = New Global.System.Xml.Schema.XmlSchemaAttribute()
            attribute1.Name = Global.EncodedStrings.StringTable.GetString(38174)
            attribute1.FixedValue = ds.Namespace
            type.Attributes.Add(attribute1)
            Dim attribute2 As Global.System.Xml.Schema.XmlSchemaAttribute = New Global.System.Xml.Schema.XmlSchemaAttribute()
            attribute2.Name = Global.EncodedStrings.StringTable.GetString(38196)
            attribute2.FixedValue = Global.EncodedStrings.StringTable.GetString(38226)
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
    <Global.System.Serializable(),  _
     Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema")>  _
    Partial Public Class tblFacilitiesDataTable
        Inherits Global.System.Data.TypedTableBase(Of tblFacilitiesRow)
        
        Private columnFacilityId As Global.System.Data.DataColumn
        
        Private columnFacilityName As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub New()
            MyBase.New
            Me.TableName = Global.EncodedStrings.StringTable.GetString(6212)
            Me.BeginInit
            Me.InitClass
            Me.EndInit
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Protected Sub New(ByVal info As Global.System.Runtime.Serialization.SerializationInfo, ByVal context As Global.System.Runtime.Serialization.StreamingContext)
            MyBase.New(info, context)
            Me.InitVars
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property FacilityIdColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnFacilityId
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property FacilityNameColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnFacilityName
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0"),  _
         Global.System.ComponentModel.Browsable(false)>  _
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Default ReadOnly Property Item(ByVal index As Integer) As tblFacilitiesRow
            Get
                Return CType(Me.Rows(index),tblFacilitiesRow)
            End Get
        End Property
        
    End Class
    
End Class
