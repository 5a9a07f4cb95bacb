# OpenLDAP slapd standing in for an Active Directory domain controller (pluginActiveDirectory, and later
# triggerActiveDirectory): its own config and data under $LDAP_ROOT, an AD-like schema (user, contact, group,
# container; sAMAccountName, userPrincipalName, userAccountControl, groupType, memberOf, ...), suffix
# $LDAP_BASE (the domain "localhost") with CN=Users, admin $LDAP_ADMIN_DN / $LDAP_ADMIN_PASSWORD.
# It listens on 127.0.0.1:18389 ($LDAP_PORT) and on the standard port 389: the plugin's ADsPaths
# ("LDAP://<domain>/<dn>") name no port.
export LDAP_ROOT=/tmp/slapd LDAP_HOST=127.0.0.1 LDAP_PORT=18389 LDAP_DOMAIN=localhost LDAP_BASE=dc=localhost
export LDAP_ADMIN_DN=cn=admin,dc=localhost LDAP_ADMIN_PASSWORD=admin067
export LDAP_URL=ldap://127.0.0.1:18389
if [ ! -x /usr/sbin/slapd ] || ! command -v ldapadd >/dev/null 2>&1; then
  echo "slapd slapd/no_configuration boolean true" | debconf-set-selections
  for i in 1 2 3; do
    { [ $i -gt 1 ] || apt-get update -qq; } && DEBIAN_FRONTEND=noninteractive apt-get -o DPkg::Lock::Timeout=300 install -y -qq slapd ldap-utils >/dev/null 2>&1 && break
    sleep 5
  done
fi
if ! (exec 3<>/dev/tcp/127.0.0.1/$LDAP_PORT) 2>/dev/null; then
  rm -rf $LDAP_ROOT && mkdir -p $LDAP_ROOT/data
  cat > $LDAP_ROOT/ad.schema <<'EOF'
attributetype ( 1.2.840.113556.1.4.221 NAME 'sAMAccountName' EQUALITY caseIgnoreMatch SUBSTR caseIgnoreSubstringsMatch
  SYNTAX 1.3.6.1.4.1.1466.115.121.1.15 SINGLE-VALUE )
attributetype ( 1.2.840.113556.1.4.656 NAME 'userPrincipalName' EQUALITY caseIgnoreMatch SUBSTR caseIgnoreSubstringsMatch
  SYNTAX 1.3.6.1.4.1.1466.115.121.1.15 SINGLE-VALUE )
attributetype ( 1.2.840.113556.1.4.8 NAME 'userAccountControl' EQUALITY integerMatch SYNTAX 1.3.6.1.4.1.1466.115.121.1.27 SINGLE-VALUE )
attributetype ( 1.2.840.113556.1.4.159 NAME 'accountExpires' EQUALITY integerMatch SYNTAX 1.3.6.1.4.1.1466.115.121.1.27 SINGLE-VALUE )
attributetype ( 1.2.840.113556.1.4.96 NAME 'pwdLastSet' EQUALITY integerMatch SYNTAX 1.3.6.1.4.1.1466.115.121.1.27 SINGLE-VALUE )
attributetype ( 1.2.840.113556.1.4.662 NAME 'lockoutTime' EQUALITY integerMatch SYNTAX 1.3.6.1.4.1.1466.115.121.1.27 SINGLE-VALUE )
attributetype ( 1.2.840.113556.1.4.750 NAME 'groupType' EQUALITY integerMatch SYNTAX 1.3.6.1.4.1.1466.115.121.1.27 SINGLE-VALUE )
attributetype ( 1.2.840.113556.1.2.102 NAME 'memberOf' EQUALITY distinguishedNameMatch SYNTAX 1.3.6.1.4.1.1466.115.121.1.12 )
objectclass ( 1.2.840.113556.1.3.23 NAME 'container' SUP top STRUCTURAL MUST cn MAY description )
objectclass ( 1.2.840.113556.1.5.9 NAME 'user' SUP top STRUCTURAL MUST cn
  MAY ( sAMAccountName $ userPrincipalName $ userAccountControl $ accountExpires $ pwdLastSet $ lockoutTime $ memberOf $
        userPassword $ description $ displayName $ givenName $ sn $ initials $ mail $ telephoneNumber $ mobile $ title $
        physicalDeliveryOfficeName $ street $ l $ st $ postalCode $ manager $ jpegPhoto ) )
objectclass ( 1.2.840.113556.1.5.15 NAME 'contact' SUP top STRUCTURAL MUST cn
  MAY ( memberOf $ description $ displayName $ givenName $ sn $ initials $ mail $ telephoneNumber $ mobile $ title $
        physicalDeliveryOfficeName $ street $ l $ st $ postalCode ) )
objectclass ( 1.2.840.113556.1.5.8 NAME 'group' SUP top STRUCTURAL MUST cn
  MAY ( sAMAccountName $ groupType $ member $ memberOf $ description $ mail ) )
EOF
  cat > $LDAP_ROOT/slapd.conf <<EOF
include /etc/ldap/schema/core.schema
include /etc/ldap/schema/cosine.schema
include /etc/ldap/schema/inetorgperson.schema
include $LDAP_ROOT/ad.schema
pidfile $LDAP_ROOT/slapd.pid
argsfile $LDAP_ROOT/slapd.args
modulepath /usr/lib/ldap
moduleload back_mdb
database mdb
maxsize 67108864
suffix "$LDAP_BASE"
rootdn "$LDAP_ADMIN_DN"
rootpw $LDAP_ADMIN_PASSWORD
directory $LDAP_ROOT/data
EOF
  printf 'dn: %s\nobjectClass: domain\ndc: localhost\n\ndn: CN=Users,%s\nobjectClass: container\ncn: Users\n' \
    "$LDAP_BASE" "$LDAP_BASE" | slapadd -f $LDAP_ROOT/slapd.conf >/dev/null 2>&1
  /usr/sbin/slapd -f $LDAP_ROOT/slapd.conf -h "ldap://127.0.0.1:$LDAP_PORT/ ldap://127.0.0.1:389/"
  for i in $(seq 1 30); do (exec 3<>/dev/tcp/127.0.0.1/$LDAP_PORT) 2>/dev/null && break; sleep 0.3; done
  CI_STOP+=("kill $(cat $LDAP_ROOT/slapd.pid 2>/dev/null)")
fi
