' The Admin's classes are mapped by their EDM attributes to MaratonAdminModel.csdl; the associations are the
' web's (MaratonModel.Relationships.vb, compiled here as a link).
Imports System.Data.Objects.DataClasses

<Assembly: EdmSchemaAttribute()>
