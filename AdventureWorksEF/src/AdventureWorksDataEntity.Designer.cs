namespace AdventureWorksEF {
    #region Entities
    
    /// <summary>
    /// No Metadata Documentation available.
    /// </summary>
    [global::System.Data.Objects.DataClasses.EdmEntityTypeAttribute(NamespaceName="AdventureWorksModel", Name="vProductAndDescription")]
    [global::System.Serializable()]
    [global::System.Runtime.Serialization.DataContractAttribute(IsReference=true)]
    public class vProductAndDescription : global::System.Data.Objects.DataClasses.EntityObject {
        /// <summary>
        /// Create a new vProductAndDescription object.
        /// </summary>
        /// <param name="productID">Initial value of the ProductID property.</param>
        /// <param name="name">Initial value of the Name property.</param>
        /// <param name="productModel">Initial value of the ProductModel property.</param>
        /// <param name="cultureID">Initial value of the CultureID property.</param>
        /// <param name="description">Initial value of the Description property.</param>
        public static vProductAndDescription CreatevProductAndDescription(global::System.Int32 productID, global::System.String name, global::System.String productModel, global::System.String cultureID, global::System.String description) {
            vProductAndDescription vProductAndDescription = new vProductAndDescription();
            vProductAndDescription.ProductID = productID;
            vProductAndDescription.Name = name;
            vProductAndDescription.ProductModel = productModel;
            vProductAndDescription.CultureID = cultureID;
            vProductAndDescription.Description = description;
            return vProductAndDescription;
        }
        #region Primitive Properties
        /// <summary>
        /// No Metadata Documentation available.
        /// </summary>
        [global::System.Data.Objects.DataClasses.EdmScalarPropertyAttribute(EntityKeyProperty=true, IsNullable=false)]
        [global::System.Runtime.Serialization.DataMemberAttribute()]
        public global::System.Int32 ProductID {
            get {
                return _ProductID;
            }
            set {
                if (_ProductID != value) {
                    ReportPropertyChanging("ProductID");
                    _ProductID = global::System.Data.Objects.DataClasses.StructuralObject.SetValidValue(value);
                    ReportPropertyChanged("ProductID");
                }
            }
        }
        private global::System.Int32 _ProductID;
        
        /// <summary>
        /// No Metadata Documentation available.
        /// </summary>
        [global::System.Data.Objects.DataClasses.EdmScalarPropertyAttribute(EntityKeyProperty=true, IsNullable=false)]
        [global::System.Runtime.Serialization.DataMemberAttribute()]
        public global::System.String Name {
            get {
                return _Name;
            }
            set {
                if (_Name != value) {
                    ReportPropertyChanging("Name");
                    _Name = global::System.Data.Objects.DataClasses.StructuralObject.SetValidValue(value, false);
                    ReportPropertyChanged("Name");
                }
            }
        }
        private global::System.String _Name;
    
        /// <summary>
        /// No Metadata Documentation available.
        /// </summary>
        [global::System.Data.Objects.DataClasses.EdmScalarPropertyAttribute(EntityKeyProperty=true, IsNullable=false)]
        [global::System.Runtime.Serialization.DataMemberAttribute()]
        public global::System.String ProductModel {
            get {
                return _ProductModel;
            }
            set {
                if (_ProductModel != value) {
                    ReportPropertyChanging("ProductModel");
                    _ProductModel = global::System.Data.Objects.DataClasses.StructuralObject.SetValidValue(value, false);
                    ReportPropertyChanged("ProductModel");
                }
            }
        }
        private global::System.String _ProductModel;
    
        /// <summary>
        /// No Metadata Documentation available.
        /// </summary>
        [global::System.Data.Objects.DataClasses.EdmScalarPropertyAttribute(EntityKeyProperty=true, IsNullable=false)]
        [global::System.Runtime.Serialization.DataMemberAttribute()]
        public global::System.String CultureID {
            get {
                return _CultureID;
            }
            set {
                if (_CultureID != value) {
                    ReportPropertyChanging("CultureID");
                    _CultureID = global::System.Data.Objects.DataClasses.StructuralObject.SetValidValue(value, false);
                    ReportPropertyChanged("CultureID");
                }
            }
        }
        private global::System.String _CultureID;
    
        /// <summary>
        /// No Metadata Documentation available.
        /// </summary>
        [global::System.Data.Objects.DataClasses.EdmScalarPropertyAttribute(EntityKeyProperty=true, IsNullable=false)]
        [global::System.Runtime.Serialization.DataMemberAttribute()]
        public global::System.String Description {
            get {
                return _Description;
            }
            set {
                if (_Description != value) {
                    ReportPropertyChanging("Description");
                    _Description = global::System.Data.Objects.DataClasses.StructuralObject.SetValidValue(value, false);
                    ReportPropertyChanged("Description");
                }
            }
        }
        private global::System.String _Description;
        #endregion
    
    
    }
    
    /// <summary>
    /// No Metadata Documentation available.
    /// </summary>
    [global::System.Data.Objects.DataClasses.EdmEntityTypeAttribute(NamespaceName="AdventureWorksModel", Name="vProductModelCatalogDescription")]
    [global::System.Serializable()]
    [global::System.Runtime.Serialization.DataContractAttribute(IsReference=true)]
    public class vProductModelCatalogDescription : global::System.Data.Objects.DataClasses.EntityObject {
        /// <summary>
        /// Create a new vProductModelCatalogDescription object.
        /// </summary>
        /// <param name="productModelID">Initial value of the ProductModelID property.</param>
        /// <param name="name">Initial value of the Name property.</param>
        /// <param name="rowguid">Initial value of the Rowguid property.</param>
        /// <param name="modifiedDate">Initial value of the ModifiedDate property.</param>
        public static vProductModelCatalogDescription CreatevProductModelCatalogDescription(global::System.Int32 productModelID, global::System.String name, global::System.Guid rowguid, global::System.DateTime modifiedDate) {
            vProductModelCatalogDescription vProductModelCatalogDescription = new vProductModelCatalogDescription();
            vProductModelCatalogDescription.ProductModelID = productModelID;
            vProductModelCatalogDescription.Name = name;
            vProductModelCatalogDescription.Rowguid = rowguid;
            vProductModelCatalogDescription.ModifiedDate = modifiedDate;
            return vProductModelCatalogDescription;
        }
        #region Primitive Properties
        /// <summary>
        /// No Metadata Documentation available.
        /// </summary>
        [global::System.Data.Objects.DataClasses.EdmScalarPropertyAttribute(EntityKeyProperty=true, IsNullable=false)]
        [global::System.Runtime.Serialization.DataMemberAttribute()]
        public global::System.Int32 ProductModelID {
            get {
                return _ProductModelID;
            }
            set {
                if (_ProductModelID != value) {
                    ReportPropertyChanging("ProductModelID");
                    _ProductModelID = global::System.Data.Objects.DataClasses.StructuralObject.SetValidValue(value);
                    ReportPropertyChanged("ProductModelID");
                }
            }
        }
        private global::System.Int32 _ProductModelID;
        
        /// <summary>
        /// No Metadata Documentation available.
        /// </summary>
        [global::System.Data.Objects.DataClasses.EdmScalarPropertyAttribute(EntityKeyProperty=true, IsNullable=false)]
        [global::System.Runtime.Serialization.DataMemberAttribute()]
        public global::System.String Name {
            get {
                return _Name;
            }
            set {
                if (_Name != value) {
                    ReportPropertyChanging("Name");
                    _Name = global::System.Data.Objects.DataClasses.StructuralObject.SetValidValue(value, false);
                    ReportPropertyChanged("Name");
                }
            }
        }
        private global::System.String _Name;
        
        /// <summary>
        /// No Metadata Documentation available.
        /// </summary>
        [global::System.Data.Objects.DataClasses.EdmScalarPropertyAttribute(EntityKeyProperty=false, IsNullable=true)]
        [global::System.Runtime.Serialization.DataMemberAttribute()]
        public global::System.String Summary {
            get {
                return _Summary;
            }
            set {
                ReportPropertyChanging("Summary");
                _Summary = global::System.Data.Objects.DataClasses.StructuralObject.SetValidValue(value, true);
                ReportPropertyChanged("Summary");
            }
        }
        private global::System.String _Summary;
        
        /// <summary>
        /// No Metadata Documentation available.
        /// </summary>
        [global::System.Data.Objects.DataClasses.EdmScalarPropertyAttribute(EntityKeyProperty=false, IsNullable=true)]
        [global::System.Runtime.Serialization.DataMemberAttribute()]
        public global::System.String Manufacturer {
            get {
                return _Manufacturer;
            }
            set {
                ReportPropertyChanging("Manufacturer");
                _Manufacturer = global::System.Data.Objects.DataClasses.StructuralObject.SetValidValue(value, true);
                ReportPropertyChanged("Manufacturer");
            }
        }
        private global::System.String _Manufacturer;
        
        /// <summary>
        /// No Metadata Documentation available.
        /// </summary>
        [global::System.Data.Objects.DataClasses.EdmScalarPropertyAttribute(EntityKeyProperty=false, IsNullable=true)]
        [global::System.Runtime.Serialization.DataMemberAttribute()]
        public global::System.String Copyright {
            get {
                return _Copyright;
            }
            set {
                ReportPropertyChanging("Copyright");
                _Copyright = global::System.Data.Objects.DataClasses.StructuralObject.SetValidValue(value, true);
                ReportPropertyChanged("Copyright");
            }
        }
        private global::System.String _Copyright;
        
        /// <summary>
        /// No Metadata Documentation available.
        /// </summary>
        [global::System.Data.Objects.DataClasses.EdmScalarPropertyAttribute(EntityKeyProperty=false, IsNullable=true)]
        [global::System.Runtime.Serialization.DataMemberAttribute()]
        public global::System.String ProductURL {
            get {
                return _ProductURL;
            }
            set {
                ReportPropertyChanging("ProductURL");
                _ProductURL = global::System.Data.Objects.DataClasses.StructuralObject.SetValidValue(value, true);
                ReportPropertyChanged("ProductURL");
            }
        }
        private global::System.String _ProductURL;
        
        /// <summary>
        /// No Metadata Documentation available.
        /// </summary>
        [global::System.Data.Objects.DataClasses.EdmScalarPropertyAttribute(EntityKeyProperty=false, IsNullable=true)]
        [global::System.Runtime.Serialization.DataMemberAttribute()]
        public global::System.String WarrantyPeriod {
            get {
                return _WarrantyPeriod;
            }
            set {
                ReportPropertyChanging("WarrantyPeriod");
                _WarrantyPeriod = global::System.Data.Objects.DataClasses.StructuralObject.SetValidValue(value, true);
                ReportPropertyChanged("WarrantyPeriod");
            }
        }
        private global::System.String _WarrantyPeriod;
        
        /// <summary>
        /// No Metadata Documentation available.
        /// </summary>
        [global::System.Data.Objects.DataClasses.EdmScalarPropertyAttribute(EntityKeyProperty=false, IsNullable=true)]
        [global::System.Runtime.Serialization.DataMemberAttribute()]
        public global::System.String WarrantyDescription {
            get {
                return _WarrantyDescription;
            }
            set {
                ReportPropertyChanging("WarrantyDescription");
                _WarrantyDescription = global::System.Data.Objects.DataClasses.StructuralObject.SetValidValue(value, true);
                ReportPropertyChanged("WarrantyDescription");
            }
        }
        private global::System.String _WarrantyDescription;
        
        /// <summary>
        /// No Metadata Documentation available.
        /// </summary>
        [global::System.Data.Objects.DataClasses.EdmScalarPropertyAttribute(EntityKeyProperty=false, IsNullable=true)]
        [global::System.Runtime.Serialization.DataMemberAttribute()]
        public global::System.String NoOfYears {
            get {
                return _NoOfYears;
            }
            set {
                ReportPropertyChanging("NoOfYears");
                _NoOfYears = global::System.Data.Objects.DataClasses.StructuralObject.SetValidValue(value, true);
                ReportPropertyChanged("NoOfYears");
            }
        }
        private global::System.String _NoOfYears;
        
        /// <summary>
        /// No Metadata Documentation available.
        /// </summary>
        [global::System.Data.Objects.DataClasses.EdmScalarPropertyAttribute(EntityKeyProperty=false, IsNullable=true)]
        [global::System.Runtime.Serialization.DataMemberAttribute()]
        public global::System.String MaintenanceDescription {
            get {
                return _MaintenanceDescription;
            }
            set {
                ReportPropertyChanging("MaintenanceDescription");
                _MaintenanceDescription = global::System.Data.Objects.DataClasses.StructuralObject.SetValidValue(value, true);
                ReportPropertyChanged("MaintenanceDescription");
            }
        }
        private global::System.String _MaintenanceDescription;
        
        /// <summary>
        /// No Metadata Documentation available.
        /// </summary>
        [global::System.Data.Objects.DataClasses.EdmScalarPropertyAttribute(EntityKeyProperty=false, IsNullable=true)]
        [global::System.Runtime.Serialization.DataMemberAttribute()]
        public global::System.String Wheel {
            get {
                return _Wheel;
            }
            set {
                ReportPropertyChanging("Wheel");
                _Wheel = global::System.Data.Objects.DataClasses.StructuralObject.SetValidValue(value, true);
                ReportPropertyChanged("Wheel");
            }
        }
        private global::System.String _Wheel;
        
        /// <summary>
        /// No Metadata Documentation available.
        /// </summary>
        [global::System.Data.Objects.DataClasses.EdmScalarPropertyAttribute(EntityKeyProperty=false, IsNullable=true)]
        [global::System.Runtime.Serialization.DataMemberAttribute()]
        public global::System.String Saddle {
            get {
                return _Saddle;
            }
            set {
                ReportPropertyChanging("Saddle");
                _Saddle = global::System.Data.Objects.DataClasses.StructuralObject.SetValidValue(value, true);
                ReportPropertyChanged("Saddle");
            }
        }
        private global::System.String _Saddle;
        
        /// <summary>
        /// No Metadata Documentation available.
        /// </summary>
        [global::System.Data.Objects.DataClasses.EdmScalarPropertyAttribute(EntityKeyProperty=false, IsNullable=true)]
        [global::System.Runtime.Serialization.DataMemberAttribute()]
        public global::System.String Pedal {
            get {
                return _Pedal;
            }
            set {
                ReportPropertyChanging("Pedal");
                _Pedal = global::System.Data.Objects.DataClasses.StructuralObject.SetValidValue(value, true);
                ReportPropertyChanged("Pedal");
            }
        }
        private global::System.String _Pedal;
        
        /// <summary>
        /// No Metadata Documentation available.
        /// </summary>
        [global::System.Data.Objects.DataClasses.EdmScalarPropertyAttribute(EntityKeyProperty=false, IsNullable=true)]
        [global::System.Runtime.Serialization.DataMemberAttribute()]
        public global::System.String BikeFrame {
            get {
                return _BikeFrame;
            }
            set {
                ReportPropertyChanging("BikeFrame");
                _BikeFrame = global::System.Data.Objects.DataClasses.StructuralObject.SetValidValue(value, true);
                ReportPropertyChanged("BikeFrame");
            }
        }
        private global::System.String _BikeFrame;
        
        /// <summary>
        /// No Metadata Documentation available.
        /// </summary>
        [global::System.Data.Objects.DataClasses.EdmScalarPropertyAttribute(EntityKeyProperty=false, IsNullable=true)]
        [global::System.Runtime.Serialization.DataMemberAttribute()]
        public global::System.String Crankset {
            get {
                return _Crankset;
            }
            set {
                ReportPropertyChanging("Crankset");
                _Crankset = global::System.Data.Objects.DataClasses.StructuralObject.SetValidValue(value, true);
                ReportPropertyChanged("Crankset");
            }
        }
        private global::System.String _Crankset;
        
        /// <summary>
        /// No Metadata Documentation available.
        /// </summary>
        [global::System.Data.Objects.DataClasses.EdmScalarPropertyAttribute(EntityKeyProperty=false, IsNullable=true)]
        [global::System.Runtime.Serialization.DataMemberAttribute()]
        public global::System.String PictureAngle {
            get {
                return _PictureAngle;
            }
            set {
                ReportPropertyChanging("PictureAngle");
                _PictureAngle = global::System.Data.Objects.DataClasses.StructuralObject.SetValidValue(value, true);
                ReportPropertyChanged("PictureAngle");
            }
        }
        private global::System.String _PictureAngle;
        
        /// <summary>
        /// No Metadata Documentation available.
        /// </summary>
        [global::System.Data.Objects.DataClasses.EdmScalarPropertyAttribute(EntityKeyProperty=false, IsNullable=true)]
        [global::System.Runtime.Serialization.DataMemberAttribute()]
        public global::System.String PictureSize {
            get {
                return _PictureSize;
            }
            set {
                ReportPropertyChanging("PictureSize");
                _PictureSize = global::System.Data.Objects.DataClasses.StructuralObject.SetValidValue(value, true);
                ReportPropertyChanged("PictureSize");
            }
        }
        private global::System.String _PictureSize;
        
        /// <summary>
        /// No Metadata Documentation available.
        /// </summary>
        [global::System.Data.Objects.DataClasses.EdmScalarPropertyAttribute(EntityKeyProperty=false, IsNullable=true)]
        [global::System.Runtime.Serialization.DataMemberAttribute()]
        public global::System.String ProductPhotoID {
            get {
                return _ProductPhotoID;
            }
            set {
                ReportPropertyChanging("ProductPhotoID");
                _ProductPhotoID = global::System.Data.Objects.DataClasses.StructuralObject.SetValidValue(value, true);
                ReportPropertyChanged("ProductPhotoID");
            }
        }
        private global::System.String _ProductPhotoID;
        
        /// <summary>
        /// No Metadata Documentation available.
        /// </summary>
        [global::System.Data.Objects.DataClasses.EdmScalarPropertyAttribute(EntityKeyProperty=false, IsNullable=true)]
        [global::System.Runtime.Serialization.DataMemberAttribute()]
        public global::System.String Material {
            get {
                return _Material;
            }
            set {
                ReportPropertyChanging("Material");
                _Material = global::System.Data.Objects.DataClasses.StructuralObject.SetValidValue(value, true);
                ReportPropertyChanged("Material");
            }
        }
        private global::System.String _Material;
        
        /// <summary>
        /// No Metadata Documentation available.
        /// </summary>
        [global::System.Data.Objects.DataClasses.EdmScalarPropertyAttribute(EntityKeyProperty=false, IsNullable=true)]
        [global::System.Runtime.Serialization.DataMemberAttribute()]
        public global::System.String Color {
            get {
                return _Color;
            }
            set {
                ReportPropertyChanging("Color");
                _Color = global::System.Data.Objects.DataClasses.StructuralObject.SetValidValue(value, true);
                ReportPropertyChanged("Color");
            }
        }
        private global::System.String _Color;
        
        /// <summary>
        /// No Metadata Documentation available.
        /// </summary>
        [global::System.Data.Objects.DataClasses.EdmScalarPropertyAttribute(EntityKeyProperty=false, IsNullable=true)]
        [global::System.Runtime.Serialization.DataMemberAttribute()]
        public global::System.String ProductLine {
            get {
                return _ProductLine;
            }
            set {
                ReportPropertyChanging("ProductLine");
                _ProductLine = global::System.Data.Objects.DataClasses.StructuralObject.SetValidValue(value, true);
                ReportPropertyChanged("ProductLine");
            }
        }
        private global::System.String _ProductLine;
        
        /// <summary>
        /// No Metadata Documentation available.
        /// </summary>
        [global::System.Data.Objects.DataClasses.EdmScalarPropertyAttribute(EntityKeyProperty=false, IsNullable=true)]
        [global::System.Runtime.Serialization.DataMemberAttribute()]
        public global::System.String Style {
            get {
                return _Style;
            }
            set {
                ReportPropertyChanging("Style");
                _Style = global::System.Data.Objects.DataClasses.StructuralObject.SetValidValue(value, true);
                ReportPropertyChanged("Style");
            }
        }
        private global::System.String _Style;
        
        /// <summary>
        /// No Metadata Documentation available.
        /// </summary>
        [global::System.Data.Objects.DataClasses.EdmScalarPropertyAttribute(EntityKeyProperty=false, IsNullable=true)]
        [global::System.Runtime.Serialization.DataMemberAttribute()]
        public global::System.String RiderExperience {
            get {
                return _RiderExperience;
            }
            set {
                ReportPropertyChanging("RiderExperience");
                _RiderExperience = global::System.Data.Objects.DataClasses.StructuralObject.SetValidValue(value, true);
                ReportPropertyChanged("RiderExperience");
            }
        }
        private global::System.String _RiderExperience;
        
        /// <summary>
        /// No Metadata Documentation available.
        /// </summary>
        [global::System.Data.Objects.DataClasses.EdmScalarPropertyAttribute(EntityKeyProperty=true, IsNullable=false)]
        [global::System.Runtime.Serialization.DataMemberAttribute()]
        public global::System.Guid Rowguid {
            get {
                return _Rowguid;
            }
            set {
                if (_Rowguid != value) {
                    ReportPropertyChanging("Rowguid");
                    _Rowguid = global::System.Data.Objects.DataClasses.StructuralObject.SetValidValue(value);
                    ReportPropertyChanged("Rowguid");
                }
            }
        }
        private global::System.Guid _Rowguid;
        
        /// <summary>
        /// No Metadata Documentation available.
        /// </summary>
        [global::System.Data.Objects.DataClasses.EdmScalarPropertyAttribute(EntityKeyProperty=true, IsNullable=false)]
        [global::System.Runtime.Serialization.DataMemberAttribute()]
        public global::System.DateTime ModifiedDate {
            get {
                return _ModifiedDate;
            }
            set {
                if (_ModifiedDate != value) {
                    ReportPropertyChanging("ModifiedDate");
                    _ModifiedDate = global::System.Data.Objects.DataClasses.StructuralObject.SetValidValue(value);
                    ReportPropertyChanged("ModifiedDate");
                }
            }
        }
        private global::System.DateTime _ModifiedDate;
        #endregion
    
    
    }
    
    /// <summary>
    /// No Metadata Documentation available.
    /// </summary>
    [global::System.Data.Objects.DataClasses.EdmEntityTypeAttribute(NamespaceName="AdventureWorksModel", Name="vProductModelInstruction")]
    [global::System.Serializable()]
    [global::System.Runtime.Serialization.DataContractAttribute(IsReference=true)]
    public class vProductModelInstruction : global::System.Data.Objects.DataClasses.EntityObject {
        /// <summary>
        /// Create a new vProductModelInstruction object.
        /// </summary>
        /// <param name="productModelID">Initial value of the ProductModelID property.</param>
        /// <param name="name">Initial value of the Name property.</param>
        /// <param name="rowguid">Initial value of the Rowguid property.</param>
        /// <param name="modifiedDate">Initial value of the ModifiedDate property.</param>
        public static vProductModelInstruction CreatevProductModelInstruction(global::System.Int32 productModelID, global::System.String name, global::System.Guid rowguid, global::System.DateTime modifiedDate) {
            vProductModelInstruction vProductModelInstruction = new vProductModelInstruction();
            vProductModelInstruction.ProductModelID = productModelID;
            vProductModelInstruction.Name = name;
            vProductModelInstruction.Rowguid = rowguid;
            vProductModelInstruction.ModifiedDate = modifiedDate;
            return vProductModelInstruction;
        }
        #region Primitive Properties
        /// <summary>
        /// No Metadata Documentation available.
        /// </summary>
        [global::System.Data.Objects.DataClasses.EdmScalarPropertyAttribute(EntityKeyProperty=true, IsNullable=false)]
        [global::System.Runtime.Serialization.DataMemberAttribute()]
        public global::System.Int32 ProductModelID {
            get {
                return _ProductModelID;
            }
            set {
                if (_ProductModelID != value) {
                    ReportPropertyChanging("ProductModelID");
                    _ProductModelID = global::System.Data.Objects.DataClasses.StructuralObject.SetValidValue(value);
                    ReportPropertyChanged("ProductModelID");
                }
            }
        }
        private global::System.Int32 _ProductModelID;
        
        /// <summary>
        /// No Metadata Documentation available.
        /// </summary>
        [global::System.Data.Objects.DataClasses.EdmScalarPropertyAttribute(EntityKeyProperty=true, IsNullable=false)]
        [global::System.Runtime.Serialization.DataMemberAttribute()]
        public global::System.String Name {
            get {
                return _Name;
            }
            set {
                if (_Name != value) {
                    ReportPropertyChanging("Name");
                    _Name = global::System.Data.Objects.DataClasses.StructuralObject.SetValidValue(value, false);
                    ReportPropertyChanged("Name");
                }
            }
        }
        private global::System.String _Name;
        
        /// <summary>
        /// No Metadata Documentation available.
        /// </summary>
        [global::System.Data.Objects.DataClasses.EdmScalarPropertyAttribute(EntityKeyProperty=false, IsNullable=true)]
        [global::System.Runtime.Serialization.DataMemberAttribute()]
        public global::System.String Instructions {
            get {
                return _Instructions;
            }
            set {
                ReportPropertyChanging("Instructions");
                _Instructions = global::System.Data.Objects.DataClasses.StructuralObject.SetValidValue(value, true);
                ReportPropertyChanged("Instructions");
            }
        }
        private global::System.String _Instructions;
        
        /// <summary>
        /// No Metadata Documentation available.
        /// </summary>
        [global::System.Data.Objects.DataClasses.EdmScalarPropertyAttribute(EntityKeyProperty=false, IsNullable=true)]
        [global::System.Runtime.Serialization.DataMemberAttribute()]
        public global::System.Nullable<global::System.Int32> LocationID {
            get {
                return _LocationID;
            }
            set {
                ReportPropertyChanging("LocationID");
                _LocationID = global::System.Data.Objects.DataClasses.StructuralObject.SetValidValue(value);
                ReportPropertyChanged("LocationID");
            }
        }
        private global::System.Nullable<global::System.Int32> _LocationID;
        
        /// <summary>
        /// No Metadata Documentation available.
        /// </summary>
        [global::System.Data.Objects.DataClasses.EdmScalarPropertyAttribute(EntityKeyProperty=false, IsNullable=true)]
        [global::System.Runtime.Serialization.DataMemberAttribute()]
        public global::System.Nullable<global::System.Decimal> SetupHours {
            get {
                return _SetupHours;
            }
            set {
                ReportPropertyChanging("SetupHours");
                _SetupHours = global::System.Data.Objects.DataClasses.StructuralObject.SetValidValue(value);
                ReportPropertyChanged("SetupHours");
            }
        }
        private global::System.Nullable<global::System.Decimal> _SetupHours;
        
        /// <summary>
        /// No Metadata Documentation available.
        /// </summary>
        [global::System.Data.Objects.DataClasses.EdmScalarPropertyAttribute(EntityKeyProperty=false, IsNullable=true)]
        [global::System.Runtime.Serialization.DataMemberAttribute()]
        public global::System.Nullable<global::System.Decimal> MachineHours {
            get {
                return _MachineHours;
            }
            set {
                ReportPropertyChanging("MachineHours");
                _MachineHours = global::System.Data.Objects.DataClasses.StructuralObject.SetValidValue(value);
                ReportPropertyChanged("MachineHours");
            }
        }
        private global::System.Nullable<global::System.Decimal> _MachineHours;
        
        /// <summary>
        /// No Metadata Documentation available.
        /// </summary>
        [global::System.Data.Objects.DataClasses.EdmScalarPropertyAttribute(EntityKeyProperty=false, IsNullable=true)]
        [global::System.Runtime.Serialization.DataMemberAttribute()]
        public global::System.Nullable<global::System.Decimal> LaborHours {
            get {
                return _LaborHours;
            }
            set {
                ReportPropertyChanging("LaborHours");
                _LaborHours = global::System.Data.Objects.DataClasses.StructuralObject.SetValidValue(value);
                ReportPropertyChanged("LaborHours");
            }
        }
        private global::System.Nullable<global::System.Decimal> _LaborHours;
        
        /// <summary>
        /// No Metadata Documentation available.
        /// </summary>
        [global::System.Data.Objects.DataClasses.EdmScalarPropertyAttribute(EntityKeyProperty=false, IsNullable=true)]
        [global::System.Runtime.Serialization.DataMemberAttribute()]
        public global::System.Nullable<global::System.Int32> LotSize {
            get {
                return _LotSize;
            }
            set {
                ReportPropertyChanging("LotSize");
                _LotSize = global::System.Data.Objects.DataClasses.StructuralObject.SetValidValue(value);
                ReportPropertyChanged("LotSize");
            }
        }
        private global::System.Nullable<global::System.Int32> _LotSize;
        
        /// <summary>
        /// No Metadata Documentation available.
        /// </summary>
        [global::System.Data.Objects.DataClasses.EdmScalarPropertyAttribute(EntityKeyProperty=false, IsNullable=true)]
        [global::System.Runtime.Serialization.DataMemberAttribute()]
        public global::System.String Step1 {
            get {
                return _Step1;
            }
            set {
                ReportPropertyChanging("Step1");
                _Step1 = global::System.Data.Objects.DataClasses.StructuralObject.SetValidValue(value, true);
                ReportPropertyChanged("Step1");
            }
        }
        private global::System.String _Step1;
        
        /// <summary>
        /// No Metadata Documentation available.
        /// </summary>
        [global::System.Data.Objects.DataClasses.EdmScalarPropertyAttribute(EntityKeyProperty=true, IsNullable=false)]
        [global::System.Runtime.Serialization.DataMemberAttribute()]
        public global::System.Guid Rowguid {
            get {
                return _Rowguid;
            }
            set {
                if (_Rowguid != value) {
                    ReportPropertyChanging("Rowguid");
                    _Rowguid = global::System.Data.Objects.DataClasses.StructuralObject.SetValidValue(value);
                    ReportPropertyChanged("Rowguid");
                }
            }
        }
        private global::System.Guid _Rowguid;
        
        /// <summary>
        /// No Metadata Documentation available.
        /// </summary>
        [global::System.Data.Objects.DataClasses.EdmScalarPropertyAttribute(EntityKeyProperty=true, IsNullable=false)]
        [global::System.Runtime.Serialization.DataMemberAttribute()]
        public global::System.DateTime ModifiedDate {
            get {
                return _ModifiedDate;
            }
            set {
                if (_ModifiedDate != value) {
                    ReportPropertyChanging("ModifiedDate");
                    _ModifiedDate = global::System.Data.Objects.DataClasses.StructuralObject.SetValidValue(value);
                    ReportPropertyChanged("ModifiedDate");
                }
            }
        }
        private global::System.DateTime _ModifiedDate;
        #endregion
    
    
    }
    #endregion
}
