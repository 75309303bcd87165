Imports EManager.EntityClasses
Imports EManager.DaoClasses

Namespace FactoryClasses


	''' <summary>Factory to create DAO singleton instances</summary>
	Public Class DAOFactory
	#Region "Class Member Declarations"
		' __LLBLGENPRO_USER_CODE_REGION_START DeclarationsPublic
		' __LLBLGENPRO_USER_CODE_REGION_END
	#End Region
		
		''' <summary>Prevent using of ctor, only use factory methods.</summary>
		Private Sub New()
		End Sub

		''' <summary>Creates a new DAO instance so code which is in the same namespace as this factory class can create DAO instances.</summary>
		''' <returns>A new IActivationDAO instance</returns>
		Public Shared Function CreateActivationDAO() As ActivationDAO
			' __LLBLGENPRO_USER_CODE_REGION_START 1CreateActivationDAO
			' __LLBLGENPRO_USER_CODE_REGION_END
			Return DirectCast(New ActivationDAO(), ActivationDAO)
		End Function
		''' <summary>Creates a new DAO instance so code which is in the same namespace as this factory class can create DAO instances.</summary>
		''' <returns>A new IAppinfoDAO instance</returns>
		Public Shared Function CreateAppinfoDAO() As AppinfoDAO
			' __LLBLGENPRO_USER_CODE_REGION_START 1CreateAppinfoDAO
			' __LLBLGENPRO_USER_CODE_REGION_END
			Return DirectCast(New AppinfoDAO(), AppinfoDAO)
		End Function
		''' <summary>Creates a new DAO instance so code which is in the same namespace as this factory class can create DAO instances.</summary>
		''' <returns>A new ICalllogDAO instance</returns>
		Public Shared Function CreateCalllogDAO() As CalllogDAO
			' __LLBLGENPRO_USER_CODE_REGION_START 1CreateCalllogDAO
			' __LLBLGENPRO_USER_CODE_REGION_END
			Return DirectCast(New CalllogDAO(), CalllogDAO)
		End Function
		''' <summary>Creates a new DAO instance so code which is in the same namespace as this factory class can create DAO instances.</summary>
		''' <returns>A new ICategoryDAO instance</returns>
		Public Shared Function CreateCategoryDAO() As CategoryDAO
			' __LLBLGENPRO_USER_CODE_REGION_START 1CreateCategoryDAO
			' __LLBLGENPRO_USER_CODE_REGION_END
			Return DirectCast(New CategoryDAO(), CategoryDAO)
		End Function
		''' <summary>Creates a new DAO instance so code which is in the same namespace as this factory class can create DAO instances.</summary>
		''' <returns>A new IContactDAO instance</returns>
		Public Shared Function CreateContactDAO() As ContactDAO
			' __LLBLGENPRO_USER_CODE_REGION_START 1CreateContactDAO
			' __LLBLGENPRO_USER_CODE_REGION_END
			Return DirectCast(New ContactDAO(), ContactDAO)
		End Function
		''' <summary>Creates a new DAO instance so code which is in the same namespace as this factory class can create DAO instances.</summary>
		''' <returns>A new IContactreminderDAO instance</returns>
		Public Shared Function CreateContactreminderDAO() As ContactreminderDAO
			' __LLBLGENPRO_USER_CODE_REGION_START 1CreateContactreminderDAO
			' __LLBLGENPRO_USER_CODE_REGION_END
			Return DirectCast(New ContactreminderDAO(), ContactreminderDAO)
		End Function
		''' <summary>Creates a new DAO instance so code which is in the same namespace as this factory class can create DAO instances.</summary>
		''' <returns>A new IContentuseDAO instance</returns>
		Public Shared Function CreateContentuseDAO() As ContentuseDAO
			' __LLBLGENPRO_USER_CODE_REGION_START 1CreateContentuseDAO
			' __LLBLGENPRO_USER_CODE_REGION_END
			Return DirectCast(New ContentuseDAO(), ContentuseDAO)
		End Function
		''' <summary>Creates a new DAO instance so code which is in the same namespace as this factory class can create DAO instances.</summary>
		''' <returns>A new IDocumentDAO instance</returns>
		Public Shared Function CreateDocumentDAO() As DocumentDAO
			' __LLBLGENPRO_USER_CODE_REGION_START 1CreateDocumentDAO
			' __LLBLGENPRO_USER_CODE_REGION_END
			Return DirectCast(New DocumentDAO(), DocumentDAO)
		End Function
		''' <summary>Creates a new DAO instance so code which is in the same namespace as this factory class can create DAO instances.</summary>
		''' <returns>A new IDocumentuseDAO instance</returns>
		Public Shared Function CreateDocumentuseDAO() As DocumentuseDAO
			' __LLBLGENPRO_USER_CODE_REGION_START 1CreateDocumentuseDAO
			' __LLBLGENPRO_USER_CODE_REGION_END
			Return DirectCast(New DocumentuseDAO(), DocumentuseDAO)
		End Function
		''' <summary>Creates a new DAO instance so code which is in the same namespace as this factory class can create DAO instances.</summary>
		''' <returns>A new IFileattachDAO instance</returns>
		Public Shared Function CreateFileattachDAO() As FileattachDAO
			' __LLBLGENPRO_USER_CODE_REGION_START 1CreateFileattachDAO
			' __LLBLGENPRO_USER_CODE_REGION_END
			Return DirectCast(New FileattachDAO(), FileattachDAO)
		End Function
		''' <summary>Creates a new DAO instance so code which is in the same namespace as this factory class can create DAO instances.</summary>
		''' <returns>A new INicheDAO instance</returns>
		Public Shared Function CreateNicheDAO() As NicheDAO
			' __LLBLGENPRO_USER_CODE_REGION_START 1CreateNicheDAO
			' __LLBLGENPRO_USER_CODE_REGION_END
			Return DirectCast(New NicheDAO(), NicheDAO)
		End Function
		''' <summary>Creates a new DAO instance so code which is in the same namespace as this factory class can create DAO instances.</summary>
		''' <returns>A new INoteDAO instance</returns>
		Public Shared Function CreateNoteDAO() As NoteDAO
			' __LLBLGENPRO_USER_CODE_REGION_START 1CreateNoteDAO
			' __LLBLGENPRO_USER_CODE_REGION_END
			Return DirectCast(New NoteDAO(), NoteDAO)
		End Function
		''' <summary>Creates a new DAO instance so code which is in the same namespace as this factory class can create DAO instances.</summary>
		''' <returns>A new IOutsourcetypeDAO instance</returns>
		Public Shared Function CreateOutsourcetypeDAO() As OutsourcetypeDAO
			' __LLBLGENPRO_USER_CODE_REGION_START 1CreateOutsourcetypeDAO
			' __LLBLGENPRO_USER_CODE_REGION_END
			Return DirectCast(New OutsourcetypeDAO(), OutsourcetypeDAO)
		End Function
		''' <summary>Creates a new DAO instance so code which is in the same namespace as this factory class can create DAO instances.</summary>
		''' <returns>A new IProjectoutsourceDAO instance</returns>
		Public Shared Function CreateProjectoutsourceDAO() As ProjectoutsourceDAO
			' __LLBLGENPRO_USER_CODE_REGION_START 1CreateProjectoutsourceDAO
			' __LLBLGENPRO_USER_CODE_REGION_END
			Return DirectCast(New ProjectoutsourceDAO(), ProjectoutsourceDAO)
		End Function
		''' <summary>Creates a new DAO instance so code which is in the same namespace as this factory class can create DAO instances.</summary>
		''' <returns>A new IProjectsDAO instance</returns>
		Public Shared Function CreateProjectsDAO() As ProjectsDAO
			' __LLBLGENPRO_USER_CODE_REGION_START 1CreateProjectsDAO
			' __LLBLGENPRO_USER_CODE_REGION_END
			Return DirectCast(New ProjectsDAO(), ProjectsDAO)
		End Function
		''' <summary>Creates a new DAO instance so code which is in the same namespace as this factory class can create DAO instances.</summary>
		''' <returns>A new IReminderDAO instance</returns>
		Public Shared Function CreateReminderDAO() As ReminderDAO
			' __LLBLGENPRO_USER_CODE_REGION_START 1CreateReminderDAO
			' __LLBLGENPRO_USER_CODE_REGION_END
			Return DirectCast(New ReminderDAO(), ReminderDAO)
		End Function
		''' <summary>Creates a new DAO instance so code which is in the same namespace as this factory class can create DAO instances.</summary>
		''' <returns>A new IResellercontentDAO instance</returns>
		Public Shared Function CreateResellercontentDAO() As ResellercontentDAO
			' __LLBLGENPRO_USER_CODE_REGION_START 1CreateResellercontentDAO
			' __LLBLGENPRO_USER_CODE_REGION_END
			Return DirectCast(New ResellercontentDAO(), ResellercontentDAO)
		End Function
		''' <summary>Creates a new DAO instance so code which is in the same namespace as this factory class can create DAO instances.</summary>
		''' <returns>A new IWebsiteDAO instance</returns>
		Public Shared Function CreateWebsiteDAO() As WebsiteDAO
			' __LLBLGENPRO_USER_CODE_REGION_START 1CreateWebsiteDAO
			' __LLBLGENPRO_USER_CODE_REGION_END
			Return DirectCast(New WebsiteDAO(), WebsiteDAO)
		End Function
		''' <summary>Creates a new TypedListDAO instance so code which is in the same namespace as this factory class can a TypedListDAO instance.</summary>
		''' <returns>A new TypedListDAO instance</returns>
		Public Shared Function CreateTypedListDAO() As TypedListDAO
			' __LLBLGENPRO_USER_CODE_REGION_START 1CreateTypedListDAO
			' __LLBLGENPRO_USER_CODE_REGION_END
			Return DirectCast(New TypedListDAO(), TypedListDAO)
		End Function
	End Class
End Namespace
