' The model's associations (see MaratonModel.csdl), named by the navigation properties of the entity classes.
Imports System.Data.Metadata.Edm
Imports System.Data.Objects.DataClasses

<Assembly: EdmSchemaAttribute()>
<Assembly: EdmRelationshipAttribute("MaratonModel", "FK_COMENTARIO_USUARIO", "USUARIO", RelationshipMultiplicity.One, GetType(USUARIO), "COMENTARIO", RelationshipMultiplicity.Many, GetType(COMENTARIO), True)>
<Assembly: EdmRelationshipAttribute("MaratonModel", "FK_INSCRIPCION_COMPETICION", "COMPETICION", RelationshipMultiplicity.One, GetType(COMPETICION), "INSCRIPCION", RelationshipMultiplicity.Many, GetType(INSCRIPCION), True)>
<Assembly: EdmRelationshipAttribute("MaratonModel", "FK_INSCRIPCION_USUARIO", "USUARIO", RelationshipMultiplicity.One, GetType(USUARIO), "INSCRIPCION", RelationshipMultiplicity.Many, GetType(INSCRIPCION), True)>
<Assembly: EdmRelationshipAttribute("MaratonModel", "FK_INSTALACION_CENTRO", "CENTRO", RelationshipMultiplicity.One, GetType(CENTRO), "INSTALACION", RelationshipMultiplicity.Many, GetType(INSTALACION), True)>
<Assembly: EdmRelationshipAttribute("MaratonModel", "FK_OFERTA_CENTRO", "CENTRO", RelationshipMultiplicity.One, GetType(CENTRO), "OFERTA", RelationshipMultiplicity.Many, GetType(OFERTA), True)>
<Assembly: EdmRelationshipAttribute("MaratonModel", "FK_PATROCINADOR_COMPETICION_COMPETICION", "COMPETICION", RelationshipMultiplicity.One, GetType(COMPETICION), "PATROCINADOR_COMPETICION", RelationshipMultiplicity.Many, GetType(PATROCINADOR_COMPETICION), True)>
<Assembly: EdmRelationshipAttribute("MaratonModel", "FK_PATROCINADOR_COMPETICION_PATROCINADOR", "PATROCINADOR", RelationshipMultiplicity.One, GetType(PATROCINADOR), "PATROCINADOR_COMPETICION", RelationshipMultiplicity.Many, GetType(PATROCINADOR_COMPETICION), True)>
<Assembly: EdmRelationshipAttribute("MaratonModel", "FK_USUARIO_CENTRO", "CENTRO", RelationshipMultiplicity.ZeroOrOne, GetType(CENTRO), "USUARIO", RelationshipMultiplicity.Many, GetType(USUARIO), True)>
