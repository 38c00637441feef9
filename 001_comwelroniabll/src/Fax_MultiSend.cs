/*
 * Business logic for fax broadcasts: it registers uploaded address files (xls or txt) or auto
 * entries, address-list rows and templates through three DAL objects created in the constructor,
 * and pages through a user's files. AddMainInfo_Ex and AddTemplate first take a new batch number
 * from the inherited objBatch, stamp it on the model, and return it only when the insert reports
 * more than zero rows, otherwise an empty string. The remaining methods pass straight through to
 * the DAL.
 */
using System;
using System.Data;
using System.Data.SqlClient;

using com.welronia.SQLServerDAL;
using com.welronia.Model;
using SysCls;

namespace com.welronia.bll
{
	/// <summary>
	/// 传真群发信息
	/// </summary>
	public class Fax_MultiSend : Common
	{
		//构造函数
		/// <summary>
		/// 构造函数
		/// </summary>
		public Fax_MultiSend()
		{
			objTemplate = new com.welronia.SQLServerDAL.Fax_MultiSend_FaxTemplate();
			objXls = new com.welronia.SQLServerDAL.Fax_MultiSend_AddXls(); 
			objList = new com.welronia.SQLServerDAL.Fax_MultiSend_AddressList();

		}

		protected com.welronia.SQLServerDAL.Fax_MultiSend_FaxTemplate objTemplate = null; 
		protected com.welronia.SQLServerDAL.Fax_MultiSend_AddXls objXls = null; //群发上传文件数据
		protected com.welronia.SQLServerDAL.Fax_MultiSend_AddressList objList = null; //群发通讯列表


		/// <summary>
		/// 添加群发传真文件
		/// </summary>
		/// <param name="model">实体类</param>
		public int AddMainInfo(com.welronia.Model.Fax_MultiSend_AddXls model)
		{
			string strExt="";
			
			// Auto entries skip the extension check and are stored with Sts 1.
			if( model.IsAuto == 1 )
			{
				model.Sts = 1;
				return objXls.Add( model );		
			}
			else
			{
				// Takes the three characters after the last dot, lowercased: "List.XLS" gives
				// "xls" and "a.xlsx" also gives "xls". Fewer than three characters after the dot
				// throw ArgumentOutOfRangeException.
				strExt = model.XLS_NAME.Trim().Substring(model.XLS_NAME.LastIndexOf('.')+1,3).ToLower();
				if( strExt.Equals("xls") || strExt.Equals("txt") )
				{
					return objXls.Add( model );		
				}
				else
				{
					// Any other extension returns 0 without inserting.
					return 0;
				}
			}
		}

		/// <summary>
		/// 添加群发传真文件-前台接口
		/// </summary>
		/// <param name="model">实体类</param>
		public string AddMainInfo_Ex(com.welronia.Model.Fax_MultiSend_AddXls model)
		{
			string strExt="";
			
			// Batch type 5 is used here, while AddTemplate asks for type 2.
			BatchNo = objBatch.CreateNewBatchNo( model.USER_ID , 5 );
			model.Code = BatchNo;			
			if( model.IsAuto == 1 )
			{
				model.Title = BatchNo;
				// Auto entries use the batch number as title, file name and stored file name.
				model.XLS_NAME = BatchNo;
				model.SysFile = BatchNo;
				model.Sts = 1;
				
				if( objXls.Add( model ) > 0 )
				{
					return BatchNo; //返回批次号
				}
				else
				{
					return ""; //返回批次号
				}
			}
			else
			{
				strExt = model.XLS_NAME.Trim().Substring(model.XLS_NAME.LastIndexOf('.')+1,3).ToLower();
				if( strExt.Equals("xls") || strExt.Equals("txt") )
				{
					// The stored name becomes batch number plus extension, e.g. batch B1 with
					// "list.xls" gives "B1.xls".
					model.SysFile =  BatchNo+"." + strExt;
										
					if( objXls.Add( model ) > 0 )
					{
						return BatchNo; //返回批次号
					}
					else
					{
						return ""; //返回批次号
					}
				}
				else
				{
					// An unsupported extension returns "" after a batch number has already been
					// issued.
					return ""; //返回批次号
				}
			}
		}
		
		/// <summary>
		/// 删除群发文件
		/// </summary>
		/// <param name="id">文档编号</param>
		public int DelMainInfo(int id)
		{
			return objXls.Delete( id );
		}
		
		/// <summary>
		/// 删除群发文件
		/// </summary>
		/// <param name="code">文档编号</param>
		public int DelMainInfo_Ex(string code)
		{
			return objXls.Delete_Ex( code );
		}


		/// <summary>
		/// 添加群发详细列表
		/// </summary>
		/// <param name="model">实体类</param>
		public int AddDetailInfo(com.welronia.Model.Fax_MultiSend_AddressList model)
		{
			return objList.Add( model );
		}
		
	

		/// <summary>
		/// 添加群发模板
		/// </summary>
		/// <param name="model">实体类</param>
		public string AddTemplate(com.welronia.Model.Fax_MultiSend_FaxTemplate model)
		{
			BatchNo = objBatch.CreateNewBatchNo( model.USER_ID , 2 );
			model.BatchNo = BatchNo;
			if( objTemplate.Add( model ) > 0 )
			{
				return BatchNo; //返回批次号
			}
			else
			{
				return ""; //返回批次号
			}
			
		}
		
	

		/// <summary>
		/// 设置发送文档的状态
		/// </summary>
		public int SetSendFaxFlag( int _id , int _sts )
		{
			return objXls.SetSendFaxFlag( _id , _sts );
		}
		
		/// <summary>
		/// 群发传真文档列表 3月13日修改为群发通讯录
		/// </summary>
		/// <returns>数据集</returns>
		public DataSet GetOnePageList_QFL( int PageSize , int PageIndex , string strUserID , ref int rows , ref int pages )
		{	
			DataSet ds = null;

			// Page index 0 is treated as page 1.
			if( PageIndex.Equals(0) )
				PageIndex = 1;
			
			// This call is read only for its Total column; the page itself comes from the second
			// call with flag 0.
			ds = objXls.GetList( PageSize , PageIndex , strUserID , 1 );
			try
			{
				rows = int.Parse(ds.Tables[0].Rows[0]["Total"].ToString());
			}
			catch
			{
				// A null DataSet, a missing row or a non-numeric Total all give 0 rows.
				rows = 0;
			}
			// Ceiling division: 25 rows at PageSize 10 gives 2, then 2*10 < 25 raises it to 3.
			// PageSize 0 throws DivideByZeroException.
			pages = rows / PageSize;
			if( pages * PageSize < rows )
				pages = pages + 1;
			return objXls.GetList( PageSize , PageIndex , strUserID , 0 );
		}


		/// <summary>
		/// 获取传真列表
		/// </summary>
		public DataSet GetList( string user_id , int sts , int isAuto)
		{
			return objXls.GetList( user_id , sts , isAuto );
		}

		/// <summary>
		/// 是否已发送的群发文件，发送的文件不允许修改
		/// </summary>
		public com.welronia.Model.Fax_MultiSend_AddXls GetSendMulti_MainModel(int ID)
		{
			return objXls.GetModel( ID );
		}		
	}
}
