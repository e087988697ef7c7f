/* Stand-in for the Windows "Microsoft Access Driver (*.mdb)": Debian's mdbtools ODBC driver
 * (libmdbodbcW.so) with one correction. Its SQLColAttributesW gives the length of a column
 * name or label in characters, where the caller (System.Data.Odbc through unixODBC) reads bytes,
 * so names came back cut in half. This library is linked against libmdbodbcW.so, which supplies
 * every other ODBC function, and only wraps SQLColAttributesW. */
#define _GNU_SOURCE
#include <dlfcn.h>
#include <sql.h>
#include <sqlext.h>

typedef SQLRETURN (*colattributesw_fn)(SQLHSTMT, SQLUSMALLINT, SQLUSMALLINT, SQLPOINTER,
                                       SQLSMALLINT, SQLSMALLINT *, SQLLEN *);

SQLRETURN SQL_API SQLColAttributesW(SQLHSTMT hstmt, SQLUSMALLINT icol, SQLUSMALLINT fDescType,
                                    SQLPOINTER rgbDesc, SQLSMALLINT cbDescMax,
                                    SQLSMALLINT *pcbDesc, SQLLEN *pfDesc)
{
    static colattributesw_fn real;
    SQLRETURN ret;
    if (!real)
        real = (colattributesw_fn)dlsym(RTLD_NEXT, "SQLColAttributesW");
    if (fDescType != SQL_COLUMN_NAME && fDescType != SQL_COLUMN_LABEL)
        return real(hstmt, icol, fDescType, rgbDesc, cbDescMax, pcbDesc, pfDesc);
    /* The driver takes the buffer size as a count of characters: pass the characters that fit
     * in cbDescMax bytes, and turn the characters it reports back into bytes. */
    ret = real(hstmt, icol, fDescType, rgbDesc, cbDescMax / (SQLSMALLINT)sizeof(SQLWCHAR),
               pcbDesc, pfDesc);
    if (pcbDesc)
        *pcbDesc *= (SQLSMALLINT)sizeof(SQLWCHAR);
    return ret;
}
